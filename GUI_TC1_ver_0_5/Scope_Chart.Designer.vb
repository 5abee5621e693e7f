Partial Class Scope_Chart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Scope_Chart))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.scSub = New System.Windows.Forms.SplitContainer()
        Me.TabControlEx1 = New CSharpWin.TabControlEx()
        Me.tpChannel = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.tpLine = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtWidth8 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtWidth7 = New System.Windows.Forms.TextBox()
        Me.txtWidth5 = New System.Windows.Forms.TextBox()
        Me.txtWidth6 = New System.Windows.Forms.TextBox()
        Me.txtWidth3 = New System.Windows.Forms.TextBox()
        Me.txtWidth1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtWidth4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtWidth2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.tpGridSetting = New System.Windows.Forms.TabPage()
        Me.tlpDigitalBus = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTop = New System.Windows.Forms.Label()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.lblDigitalBus = New System.Windows.Forms.Label()
        Me.tbTop = New System.Windows.Forms.TrackBar()
        Me.tbBottom = New System.Windows.Forms.TrackBar()
        Me.tlpAutoScale = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlXMax = New System.Windows.Forms.Panel()
        Me.txtXMax = New System.Windows.Forms.TextBox()
        Me.txtXMaxPlotXY = New System.Windows.Forms.TextBox()
        Me.pnlXMin = New System.Windows.Forms.Panel()
        Me.txtXMin = New System.Windows.Forms.TextBox()
        Me.txtXMinPlotXY = New System.Windows.Forms.TextBox()
        Me.pnlXAutoScale = New System.Windows.Forms.Panel()
        Me.chkXAutoScale = New System.Windows.Forms.CheckBox()
        Me.chkXAutoScalePlotXY = New System.Windows.Forms.CheckBox()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pnlYMin = New System.Windows.Forms.Panel()
        Me.txtYMin = New System.Windows.Forms.TextBox()
        Me.txtFFTYMin = New System.Windows.Forms.TextBox()
        Me.pnlYMax = New System.Windows.Forms.Panel()
        Me.txtYMax = New System.Windows.Forms.TextBox()
        Me.txtFFTYMax = New System.Windows.Forms.TextBox()
        Me.pnlYAutoScale = New System.Windows.Forms.Panel()
        Me.chkYAutoScale = New System.Windows.Forms.CheckBox()
        Me.chkFFTYAutoScale = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblXCnt = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbXColumns = New System.Windows.Forms.TrackBar()
        Me.tbYRows = New System.Windows.Forms.TrackBar()
        Me.txtYNum = New System.Windows.Forms.TextBox()
        Me.txtXNum = New System.Windows.Forms.TextBox()
        Me.tpMark = New System.Windows.Forms.TabPage()
        Me.tlpMarks = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCH1 = New System.Windows.Forms.Label()
        Me.lblCH2 = New System.Windows.Forms.Label()
        Me.lblCH3 = New System.Windows.Forms.Label()
        Me.lblCH4 = New System.Windows.Forms.Label()
        Me.lblCH5 = New System.Windows.Forms.Label()
        Me.lblCH6 = New System.Windows.Forms.Label()
        Me.lblCH7 = New System.Windows.Forms.Label()
        Me.lblCH8 = New System.Windows.Forms.Label()
        Me.lblMarkA = New System.Windows.Forms.Label()
        Me.lblMarkB = New System.Windows.Forms.Label()
        Me.lblCH1A = New System.Windows.Forms.Label()
        Me.lblCH2A = New System.Windows.Forms.Label()
        Me.lblCH3A = New System.Windows.Forms.Label()
        Me.lblCH4A = New System.Windows.Forms.Label()
        Me.lblCH5A = New System.Windows.Forms.Label()
        Me.lblCH6A = New System.Windows.Forms.Label()
        Me.lblCH7A = New System.Windows.Forms.Label()
        Me.lblCH8A = New System.Windows.Forms.Label()
        Me.lblCH1B = New System.Windows.Forms.Label()
        Me.lblCH2B = New System.Windows.Forms.Label()
        Me.lblCH3B = New System.Windows.Forms.Label()
        Me.lblCH4B = New System.Windows.Forms.Label()
        Me.lblCH5B = New System.Windows.Forms.Label()
        Me.lblCH6B = New System.Windows.Forms.Label()
        Me.lblCH7B = New System.Windows.Forms.Label()
        Me.lblCH8B = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.lblAX = New System.Windows.Forms.Label()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.lblBX = New System.Windows.Forms.Label()
        Me.lblBY = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblDeltaX = New System.Windows.Forms.Label()
        Me.lblDeltaY = New System.Windows.Forms.Label()
        Me.lblDelta1 = New System.Windows.Forms.Label()
        Me.lblDelta2 = New System.Windows.Forms.Label()
        Me.lblDelta3 = New System.Windows.Forms.Label()
        Me.lblDelta4 = New System.Windows.Forms.Label()
        Me.lblDelta5 = New System.Windows.Forms.Label()
        Me.lblDelta6 = New System.Windows.Forms.Label()
        Me.lblDelta7 = New System.Windows.Forms.Label()
        Me.lblDelta8 = New System.Windows.Forms.Label()
        Me.tpDB = New System.Windows.Forms.TabPage()
        Me.dgvDigitalBus = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbbBusChannel = New System.Windows.Forms.ComboBox()
        Me.btnAddBits = New System.Windows.Forms.Button()
        Me.txtMask = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pnlNormal = New System.Windows.Forms.Panel()
        Me.pnlFFT = New System.Windows.Forms.Panel()
        Me.lblWindowSize = New System.Windows.Forms.Label()
        Me.pbDFT = New Framework.Controls.XpProgressBar()
        Me.chartDFT = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tsFFT = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.tscbXAxisType = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.tscbYAxisType = New System.Windows.Forms.ToolStripComboBox()
        Me.pnlPlotXY = New System.Windows.Forms.Panel()
        Me.chkFixedRatio = New System.Windows.Forms.CheckBox()
        Me.chkAlpha = New System.Windows.Forms.CheckBox()
        Me.tsXYTrigger = New System.Windows.Forms.ToolStrip()
        Me.tslXAxis = New System.Windows.Forms.ToolStripLabel()
        Me.tscXAxis = New System.Windows.Forms.ToolStripComboBox()
        Me.tsTools = New System.Windows.Forms.ToolStrip()
        Me.btnClip = New System.Windows.Forms.ToolStripButton()
        Me.tsbPaintingType = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFFT = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPlotXY = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStatistics = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.SavetxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavejpgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbScope = New System.Windows.Forms.ToolStripButton()
        Me.tsbZoom = New System.Windows.Forms.ToolStripButton()
        Me.tsbResetZoom = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearPlot = New System.Windows.Forms.ToolStripButton()
        Me.tsbMarkA = New System.Windows.Forms.ToolStripButton()
        Me.tsbMarkB = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearMark = New System.Windows.Forms.ToolStripButton()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.bwDFT = New System.ComponentModel.BackgroundWorker()
        CType(Me.scSub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSub.Panel1.SuspendLayout()
        Me.scSub.Panel2.SuspendLayout()
        Me.scSub.SuspendLayout()
        Me.TabControlEx1.SuspendLayout()
        Me.tpChannel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpLine.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tpGridSetting.SuspendLayout()
        Me.tlpDigitalBus.SuspendLayout()
        CType(Me.tbTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpAutoScale.SuspendLayout()
        Me.pnlXMax.SuspendLayout()
        Me.pnlXMin.SuspendLayout()
        Me.pnlXAutoScale.SuspendLayout()
        Me.pnlYMin.SuspendLayout()
        Me.pnlYMax.SuspendLayout()
        Me.pnlYAutoScale.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.tbXColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbYRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMark.SuspendLayout()
        Me.tlpMarks.SuspendLayout()
        Me.tpDB.SuspendLayout()
        CType(Me.dgvDigitalBus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsDGV.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.pnlFFT.SuspendLayout()
        CType(Me.chartDFT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsFFT.SuspendLayout()
        Me.pnlPlotXY.SuspendLayout()
        Me.tsXYTrigger.SuspendLayout()
        Me.tsTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'scSub
        '
        Me.scSub.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.scSub, "scSub")
        Me.scSub.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scSub.Name = "scSub"
        '
        'scSub.Panel1
        '
        resources.ApplyResources(Me.scSub.Panel1, "scSub.Panel1")
        Me.scSub.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.scSub.Panel1.Controls.Add(Me.TabControlEx1)
        Me.scSub.Panel1.ForeColor = System.Drawing.Color.White
        '
        'scSub.Panel2
        '
        Me.scSub.Panel2.Controls.Add(Me.pnlNormal)
        Me.scSub.Panel2.Controls.Add(Me.pnlFFT)
        Me.scSub.Panel2.Controls.Add(Me.pnlPlotXY)
        Me.scSub.Panel2.Controls.Add(Me.tsTools)
        '
        'TabControlEx1
        '
        resources.ApplyResources(Me.TabControlEx1, "TabControlEx1")
        Me.TabControlEx1.ArrowColor = System.Drawing.Color.DimGray
        Me.TabControlEx1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TabControlEx1.BaseColor = System.Drawing.Color.LightGray
        Me.TabControlEx1.BorderColor = System.Drawing.Color.White
        Me.TabControlEx1.Controls.Add(Me.tpChannel)
        Me.TabControlEx1.Controls.Add(Me.tpLine)
        Me.TabControlEx1.Controls.Add(Me.tpGridSetting)
        Me.TabControlEx1.Controls.Add(Me.tpMark)
        Me.TabControlEx1.Controls.Add(Me.tpDB)
        Me.TabControlEx1.Multiline = True
        Me.TabControlEx1.Name = "TabControlEx1"
        Me.TabControlEx1.SelectedIndex = 0
        '
        'tpChannel
        '
        Me.tpChannel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpChannel.Controls.Add(Me.TableLayoutPanel1)
        Me.tpChannel.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpChannel, "tpChannel")
        Me.tpChannel.Name = "tpChannel"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox8, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox7, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox6, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox5, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox7, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox8, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox9, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox10, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox3, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox11, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox4, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox12, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox5, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox13, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox6, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox14, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox7, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox15, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox8, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox16, 2, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ComboBox8
        '
        resources.ApplyResources(Me.ComboBox8, "ComboBox8")
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Name = "ComboBox8"
        '
        'ComboBox7
        '
        resources.ApplyResources(Me.ComboBox7, "ComboBox7")
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Name = "ComboBox7"
        '
        'ComboBox6
        '
        resources.ApplyResources(Me.ComboBox6, "ComboBox6")
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Name = "ComboBox6"
        '
        'ComboBox5
        '
        resources.ApplyResources(Me.ComboBox5, "ComboBox5")
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Name = "ComboBox5"
        '
        'ComboBox4
        '
        resources.ApplyResources(Me.ComboBox4, "ComboBox4")
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Name = "ComboBox4"
        '
        'ComboBox3
        '
        resources.ApplyResources(Me.ComboBox3, "ComboBox3")
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Name = "ComboBox3"
        '
        'ComboBox2
        '
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Name = "ComboBox2"
        '
        'ComboBox1
        '
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.DimGray
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.ForeColor = System.Drawing.Color.Yellow
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Tag = "False"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.Red
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Tag = "False"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Tag = "False"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Tag = "False"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.ForeColor = System.Drawing.Color.Lime
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Tag = "False"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        resources.ApplyResources(Me.CheckBox6, "CheckBox6")
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.ForeColor = System.Drawing.Color.Aqua
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Tag = "False"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        resources.ApplyResources(Me.CheckBox7, "CheckBox7")
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.ForeColor = System.Drawing.Color.Magenta
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Tag = "False"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        resources.ApplyResources(Me.CheckBox8, "CheckBox8")
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.ForeColor = System.Drawing.Color.White
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Tag = "False"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.DimGray
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Tag = "0"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox9, "TextBox9")
        Me.TextBox9.ForeColor = System.Drawing.Color.Black
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Tag = "0"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Tag = "1"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox10, "TextBox10")
        Me.TextBox10.ForeColor = System.Drawing.Color.Black
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Tag = "1"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Tag = "2"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox11, "TextBox11")
        Me.TextBox11.ForeColor = System.Drawing.Color.Black
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Tag = "2"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Tag = "3"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox12, "TextBox12")
        Me.TextBox12.ForeColor = System.Drawing.Color.Black
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Tag = "3"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.ForeColor = System.Drawing.Color.Black
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Tag = "4"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox13, "TextBox13")
        Me.TextBox13.ForeColor = System.Drawing.Color.Black
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Tag = "4"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Tag = "5"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox14, "TextBox14")
        Me.TextBox14.ForeColor = System.Drawing.Color.Black
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Tag = "5"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox7, "TextBox7")
        Me.TextBox7.ForeColor = System.Drawing.Color.Black
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Tag = "6"
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox15, "TextBox15")
        Me.TextBox15.ForeColor = System.Drawing.Color.Black
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Tag = "6"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox8, "TextBox8")
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Tag = "7"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox16, "TextBox16")
        Me.TextBox16.ForeColor = System.Drawing.Color.Black
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Tag = "7"
        '
        'tpLine
        '
        Me.tpLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpLine.Controls.Add(Me.TableLayoutPanel2)
        Me.tpLine.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpLine, "tpLine")
        Me.tpLine.Name = "tpLine"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth8, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth7, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth5, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth6, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth3, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth1, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth4, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtWidth2, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox11, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox12, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox13, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox14, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox15, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox16, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox10, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox9, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtWidth8
        '
        Me.txtWidth8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth8, "txtWidth8")
        Me.txtWidth8.ForeColor = System.Drawing.Color.Black
        Me.txtWidth8.Name = "txtWidth8"
        Me.txtWidth8.Tag = "8"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.DimGray
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'txtWidth7
        '
        Me.txtWidth7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth7, "txtWidth7")
        Me.txtWidth7.ForeColor = System.Drawing.Color.Black
        Me.txtWidth7.Name = "txtWidth7"
        Me.txtWidth7.Tag = "7"
        '
        'txtWidth5
        '
        Me.txtWidth5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth5, "txtWidth5")
        Me.txtWidth5.ForeColor = System.Drawing.Color.Black
        Me.txtWidth5.Name = "txtWidth5"
        Me.txtWidth5.Tag = "5"
        '
        'txtWidth6
        '
        Me.txtWidth6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth6, "txtWidth6")
        Me.txtWidth6.ForeColor = System.Drawing.Color.Black
        Me.txtWidth6.Name = "txtWidth6"
        Me.txtWidth6.Tag = "6"
        '
        'txtWidth3
        '
        Me.txtWidth3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth3, "txtWidth3")
        Me.txtWidth3.ForeColor = System.Drawing.Color.Black
        Me.txtWidth3.Name = "txtWidth3"
        Me.txtWidth3.Tag = "3"
        '
        'txtWidth1
        '
        Me.txtWidth1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth1, "txtWidth1")
        Me.txtWidth1.ForeColor = System.Drawing.Color.Black
        Me.txtWidth1.Name = "txtWidth1"
        Me.txtWidth1.Tag = "1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'txtWidth4
        '
        Me.txtWidth4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth4, "txtWidth4")
        Me.txtWidth4.ForeColor = System.Drawing.Color.Black
        Me.txtWidth4.Name = "txtWidth4"
        Me.txtWidth4.Tag = "4"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.DimGray
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Yellow
        Me.Label9.Name = "Label9"
        '
        'txtWidth2
        '
        Me.txtWidth2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtWidth2, "txtWidth2")
        Me.txtWidth2.ForeColor = System.Drawing.Color.Black
        Me.txtWidth2.Name = "txtWidth2"
        Me.txtWidth2.Tag = "2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Lime
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Magenta
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Aqua
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'ComboBox11
        '
        Me.ComboBox11.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox11, "ComboBox11")
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Tag = "2"
        '
        'ComboBox12
        '
        Me.ComboBox12.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox12, "ComboBox12")
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Tag = "3"
        '
        'ComboBox13
        '
        Me.ComboBox13.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox13, "ComboBox13")
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Tag = "4"
        '
        'ComboBox14
        '
        Me.ComboBox14.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox14, "ComboBox14")
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Tag = "5"
        '
        'ComboBox15
        '
        Me.ComboBox15.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox15, "ComboBox15")
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Tag = "6"
        '
        'ComboBox16
        '
        Me.ComboBox16.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox16, "ComboBox16")
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Tag = "7"
        '
        'ComboBox10
        '
        Me.ComboBox10.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox10, "ComboBox10")
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Tag = "1"
        '
        'ComboBox9
        '
        Me.ComboBox9.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox9, "ComboBox9")
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Tag = "0"
        '
        'tpGridSetting
        '
        Me.tpGridSetting.Controls.Add(Me.tlpDigitalBus)
        Me.tpGridSetting.Controls.Add(Me.tlpAutoScale)
        Me.tpGridSetting.Controls.Add(Me.TableLayoutPanel3)
        Me.tpGridSetting.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpGridSetting, "tpGridSetting")
        Me.tpGridSetting.Name = "tpGridSetting"
        '
        'tlpDigitalBus
        '
        resources.ApplyResources(Me.tlpDigitalBus, "tlpDigitalBus")
        Me.tlpDigitalBus.Controls.Add(Me.lblTop, 0, 1)
        Me.tlpDigitalBus.Controls.Add(Me.lblBottom, 0, 2)
        Me.tlpDigitalBus.Controls.Add(Me.lblDigitalBus, 1, 0)
        Me.tlpDigitalBus.Controls.Add(Me.tbTop, 1, 1)
        Me.tlpDigitalBus.Controls.Add(Me.tbBottom, 1, 2)
        Me.tlpDigitalBus.Name = "tlpDigitalBus"
        '
        'lblTop
        '
        resources.ApplyResources(Me.lblTop, "lblTop")
        Me.lblTop.ForeColor = System.Drawing.Color.White
        Me.lblTop.Name = "lblTop"
        '
        'lblBottom
        '
        resources.ApplyResources(Me.lblBottom, "lblBottom")
        Me.lblBottom.ForeColor = System.Drawing.Color.White
        Me.lblBottom.Name = "lblBottom"
        '
        'lblDigitalBus
        '
        resources.ApplyResources(Me.lblDigitalBus, "lblDigitalBus")
        Me.lblDigitalBus.ForeColor = System.Drawing.Color.White
        Me.lblDigitalBus.Name = "lblDigitalBus"
        '
        'tbTop
        '
        resources.ApplyResources(Me.tbTop, "tbTop")
        Me.tbTop.Maximum = 50
        Me.tbTop.Name = "tbTop"
        '
        'tbBottom
        '
        resources.ApplyResources(Me.tbBottom, "tbBottom")
        Me.tbBottom.Maximum = 50
        Me.tbBottom.Name = "tbBottom"
        Me.tbBottom.Value = 50
        '
        'tlpAutoScale
        '
        resources.ApplyResources(Me.tlpAutoScale, "tlpAutoScale")
        Me.tlpAutoScale.Controls.Add(Me.pnlXMax, 1, 2)
        Me.tlpAutoScale.Controls.Add(Me.pnlXMin, 1, 1)
        Me.tlpAutoScale.Controls.Add(Me.pnlXAutoScale, 1, 0)
        Me.tlpAutoScale.Controls.Add(Me.lblMin, 0, 1)
        Me.tlpAutoScale.Controls.Add(Me.lblMax, 0, 2)
        Me.tlpAutoScale.Controls.Add(Me.Label19, 0, 0)
        Me.tlpAutoScale.Controls.Add(Me.pnlYMin, 2, 1)
        Me.tlpAutoScale.Controls.Add(Me.pnlYMax, 2, 2)
        Me.tlpAutoScale.Controls.Add(Me.pnlYAutoScale, 2, 0)
        Me.tlpAutoScale.Name = "tlpAutoScale"
        '
        'pnlXMax
        '
        Me.pnlXMax.Controls.Add(Me.txtXMax)
        Me.pnlXMax.Controls.Add(Me.txtXMaxPlotXY)
        resources.ApplyResources(Me.pnlXMax, "pnlXMax")
        Me.pnlXMax.Name = "pnlXMax"
        '
        'txtXMax
        '
        resources.ApplyResources(Me.txtXMax, "txtXMax")
        Me.txtXMax.Name = "txtXMax"
        '
        'txtXMaxPlotXY
        '
        Me.txtXMaxPlotXY.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtXMaxPlotXY, "txtXMaxPlotXY")
        Me.txtXMaxPlotXY.Name = "txtXMaxPlotXY"
        '
        'pnlXMin
        '
        Me.pnlXMin.Controls.Add(Me.txtXMin)
        Me.pnlXMin.Controls.Add(Me.txtXMinPlotXY)
        resources.ApplyResources(Me.pnlXMin, "pnlXMin")
        Me.pnlXMin.Name = "pnlXMin"
        '
        'txtXMin
        '
        resources.ApplyResources(Me.txtXMin, "txtXMin")
        Me.txtXMin.Name = "txtXMin"
        '
        'txtXMinPlotXY
        '
        Me.txtXMinPlotXY.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtXMinPlotXY, "txtXMinPlotXY")
        Me.txtXMinPlotXY.Name = "txtXMinPlotXY"
        '
        'pnlXAutoScale
        '
        Me.pnlXAutoScale.Controls.Add(Me.chkXAutoScale)
        Me.pnlXAutoScale.Controls.Add(Me.chkXAutoScalePlotXY)
        resources.ApplyResources(Me.pnlXAutoScale, "pnlXAutoScale")
        Me.pnlXAutoScale.Name = "pnlXAutoScale"
        '
        'chkXAutoScale
        '
        resources.ApplyResources(Me.chkXAutoScale, "chkXAutoScale")
        Me.chkXAutoScale.Checked = True
        Me.chkXAutoScale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXAutoScale.ForeColor = System.Drawing.Color.White
        Me.chkXAutoScale.Name = "chkXAutoScale"
        Me.chkXAutoScale.UseVisualStyleBackColor = True
        '
        'chkXAutoScalePlotXY
        '
        resources.ApplyResources(Me.chkXAutoScalePlotXY, "chkXAutoScalePlotXY")
        Me.chkXAutoScalePlotXY.Checked = True
        Me.chkXAutoScalePlotXY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXAutoScalePlotXY.ForeColor = System.Drawing.Color.White
        Me.chkXAutoScalePlotXY.Name = "chkXAutoScalePlotXY"
        Me.chkXAutoScalePlotXY.UseVisualStyleBackColor = True
        '
        'lblMin
        '
        resources.ApplyResources(Me.lblMin, "lblMin")
        Me.lblMin.ForeColor = System.Drawing.Color.White
        Me.lblMin.Name = "lblMin"
        '
        'lblMax
        '
        resources.ApplyResources(Me.lblMax, "lblMax")
        Me.lblMax.ForeColor = System.Drawing.Color.White
        Me.lblMax.Name = "lblMax"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'pnlYMin
        '
        Me.pnlYMin.Controls.Add(Me.txtYMin)
        Me.pnlYMin.Controls.Add(Me.txtFFTYMin)
        resources.ApplyResources(Me.pnlYMin, "pnlYMin")
        Me.pnlYMin.Name = "pnlYMin"
        '
        'txtYMin
        '
        resources.ApplyResources(Me.txtYMin, "txtYMin")
        Me.txtYMin.Name = "txtYMin"
        '
        'txtFFTYMin
        '
        resources.ApplyResources(Me.txtFFTYMin, "txtFFTYMin")
        Me.txtFFTYMin.Name = "txtFFTYMin"
        '
        'pnlYMax
        '
        Me.pnlYMax.Controls.Add(Me.txtYMax)
        Me.pnlYMax.Controls.Add(Me.txtFFTYMax)
        resources.ApplyResources(Me.pnlYMax, "pnlYMax")
        Me.pnlYMax.Name = "pnlYMax"
        '
        'txtYMax
        '
        resources.ApplyResources(Me.txtYMax, "txtYMax")
        Me.txtYMax.Name = "txtYMax"
        '
        'txtFFTYMax
        '
        resources.ApplyResources(Me.txtFFTYMax, "txtFFTYMax")
        Me.txtFFTYMax.Name = "txtFFTYMax"
        '
        'pnlYAutoScale
        '
        Me.pnlYAutoScale.Controls.Add(Me.chkYAutoScale)
        Me.pnlYAutoScale.Controls.Add(Me.chkFFTYAutoScale)
        resources.ApplyResources(Me.pnlYAutoScale, "pnlYAutoScale")
        Me.pnlYAutoScale.Name = "pnlYAutoScale"
        '
        'chkYAutoScale
        '
        resources.ApplyResources(Me.chkYAutoScale, "chkYAutoScale")
        Me.chkYAutoScale.Checked = True
        Me.chkYAutoScale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkYAutoScale.ForeColor = System.Drawing.Color.White
        Me.chkYAutoScale.Name = "chkYAutoScale"
        Me.chkYAutoScale.UseVisualStyleBackColor = True
        '
        'chkFFTYAutoScale
        '
        resources.ApplyResources(Me.chkFFTYAutoScale, "chkFFTYAutoScale")
        Me.chkFFTYAutoScale.Checked = True
        Me.chkFFTYAutoScale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFFTYAutoScale.ForeColor = System.Drawing.Color.White
        Me.chkFFTYAutoScale.Name = "chkFFTYAutoScale"
        Me.chkFFTYAutoScale.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblXCnt, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tbXColumns, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.tbYRows, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtYNum, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtXNum, 1, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblXCnt
        '
        resources.ApplyResources(Me.lblXCnt, "lblXCnt")
        Me.lblXCnt.ForeColor = System.Drawing.Color.White
        Me.lblXCnt.Name = "lblXCnt"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label16, 2)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'tbXColumns
        '
        resources.ApplyResources(Me.tbXColumns, "tbXColumns")
        Me.tbXColumns.Maximum = 20
        Me.tbXColumns.Minimum = 1
        Me.tbXColumns.Name = "tbXColumns"
        Me.tbXColumns.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.tbXColumns.Value = 4
        '
        'tbYRows
        '
        resources.ApplyResources(Me.tbYRows, "tbYRows")
        Me.tbYRows.Maximum = 30
        Me.tbYRows.Minimum = 1
        Me.tbYRows.Name = "tbYRows"
        Me.tbYRows.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.tbYRows.Value = 4
        '
        'txtYNum
        '
        resources.ApplyResources(Me.txtYNum, "txtYNum")
        Me.txtYNum.Name = "txtYNum"
        '
        'txtXNum
        '
        resources.ApplyResources(Me.txtXNum, "txtXNum")
        Me.txtXNum.Name = "txtXNum"
        '
        'tpMark
        '
        Me.tpMark.Controls.Add(Me.tlpMarks)
        Me.tpMark.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpMark, "tpMark")
        Me.tpMark.Name = "tpMark"
        '
        'tlpMarks
        '
        resources.ApplyResources(Me.tlpMarks, "tlpMarks")
        Me.tlpMarks.Controls.Add(Me.lblCH1, 0, 3)
        Me.tlpMarks.Controls.Add(Me.lblCH2, 0, 4)
        Me.tlpMarks.Controls.Add(Me.lblCH3, 0, 5)
        Me.tlpMarks.Controls.Add(Me.lblCH4, 0, 6)
        Me.tlpMarks.Controls.Add(Me.lblCH5, 0, 7)
        Me.tlpMarks.Controls.Add(Me.lblCH6, 0, 8)
        Me.tlpMarks.Controls.Add(Me.lblCH7, 0, 9)
        Me.tlpMarks.Controls.Add(Me.lblCH8, 0, 10)
        Me.tlpMarks.Controls.Add(Me.lblMarkA, 1, 0)
        Me.tlpMarks.Controls.Add(Me.lblMarkB, 2, 0)
        Me.tlpMarks.Controls.Add(Me.lblCH1A, 1, 3)
        Me.tlpMarks.Controls.Add(Me.lblCH2A, 1, 4)
        Me.tlpMarks.Controls.Add(Me.lblCH3A, 1, 5)
        Me.tlpMarks.Controls.Add(Me.lblCH4A, 1, 6)
        Me.tlpMarks.Controls.Add(Me.lblCH5A, 1, 7)
        Me.tlpMarks.Controls.Add(Me.lblCH6A, 1, 8)
        Me.tlpMarks.Controls.Add(Me.lblCH7A, 1, 9)
        Me.tlpMarks.Controls.Add(Me.lblCH8A, 1, 10)
        Me.tlpMarks.Controls.Add(Me.lblCH1B, 2, 3)
        Me.tlpMarks.Controls.Add(Me.lblCH2B, 2, 4)
        Me.tlpMarks.Controls.Add(Me.lblCH3B, 2, 5)
        Me.tlpMarks.Controls.Add(Me.lblCH4B, 2, 6)
        Me.tlpMarks.Controls.Add(Me.lblCH5B, 2, 7)
        Me.tlpMarks.Controls.Add(Me.lblCH6B, 2, 8)
        Me.tlpMarks.Controls.Add(Me.lblCH7B, 2, 9)
        Me.tlpMarks.Controls.Add(Me.lblCH8B, 2, 10)
        Me.tlpMarks.Controls.Add(Me.lblX, 0, 1)
        Me.tlpMarks.Controls.Add(Me.lblY, 0, 2)
        Me.tlpMarks.Controls.Add(Me.lblAX, 1, 1)
        Me.tlpMarks.Controls.Add(Me.lblAY, 1, 2)
        Me.tlpMarks.Controls.Add(Me.lblBX, 2, 1)
        Me.tlpMarks.Controls.Add(Me.lblBY, 2, 2)
        Me.tlpMarks.Controls.Add(Me.Label18, 3, 0)
        Me.tlpMarks.Controls.Add(Me.lblDeltaX, 3, 1)
        Me.tlpMarks.Controls.Add(Me.lblDeltaY, 3, 2)
        Me.tlpMarks.Controls.Add(Me.lblDelta1, 3, 3)
        Me.tlpMarks.Controls.Add(Me.lblDelta2, 3, 4)
        Me.tlpMarks.Controls.Add(Me.lblDelta3, 3, 5)
        Me.tlpMarks.Controls.Add(Me.lblDelta4, 3, 6)
        Me.tlpMarks.Controls.Add(Me.lblDelta5, 3, 7)
        Me.tlpMarks.Controls.Add(Me.lblDelta6, 3, 8)
        Me.tlpMarks.Controls.Add(Me.lblDelta7, 3, 9)
        Me.tlpMarks.Controls.Add(Me.lblDelta8, 3, 10)
        Me.tlpMarks.Name = "tlpMarks"
        '
        'lblCH1
        '
        resources.ApplyResources(Me.lblCH1, "lblCH1")
        Me.lblCH1.ForeColor = System.Drawing.Color.Red
        Me.lblCH1.Name = "lblCH1"
        '
        'lblCH2
        '
        resources.ApplyResources(Me.lblCH2, "lblCH2")
        Me.lblCH2.ForeColor = System.Drawing.Color.Yellow
        Me.lblCH2.Name = "lblCH2"
        '
        'lblCH3
        '
        resources.ApplyResources(Me.lblCH3, "lblCH3")
        Me.lblCH3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblCH3.Name = "lblCH3"
        '
        'lblCH4
        '
        resources.ApplyResources(Me.lblCH4, "lblCH4")
        Me.lblCH4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCH4.Name = "lblCH4"
        '
        'lblCH5
        '
        resources.ApplyResources(Me.lblCH5, "lblCH5")
        Me.lblCH5.ForeColor = System.Drawing.Color.Lime
        Me.lblCH5.Name = "lblCH5"
        '
        'lblCH6
        '
        resources.ApplyResources(Me.lblCH6, "lblCH6")
        Me.lblCH6.ForeColor = System.Drawing.Color.Aqua
        Me.lblCH6.Name = "lblCH6"
        '
        'lblCH7
        '
        resources.ApplyResources(Me.lblCH7, "lblCH7")
        Me.lblCH7.ForeColor = System.Drawing.Color.Magenta
        Me.lblCH7.Name = "lblCH7"
        '
        'lblCH8
        '
        resources.ApplyResources(Me.lblCH8, "lblCH8")
        Me.lblCH8.ForeColor = System.Drawing.Color.White
        Me.lblCH8.Name = "lblCH8"
        '
        'lblMarkA
        '
        resources.ApplyResources(Me.lblMarkA, "lblMarkA")
        Me.lblMarkA.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblMarkA.Name = "lblMarkA"
        '
        'lblMarkB
        '
        resources.ApplyResources(Me.lblMarkB, "lblMarkB")
        Me.lblMarkB.ForeColor = System.Drawing.Color.Blue
        Me.lblMarkB.Name = "lblMarkB"
        '
        'lblCH1A
        '
        resources.ApplyResources(Me.lblCH1A, "lblCH1A")
        Me.lblCH1A.ForeColor = System.Drawing.Color.Red
        Me.lblCH1A.Name = "lblCH1A"
        '
        'lblCH2A
        '
        resources.ApplyResources(Me.lblCH2A, "lblCH2A")
        Me.lblCH2A.ForeColor = System.Drawing.Color.Yellow
        Me.lblCH2A.Name = "lblCH2A"
        '
        'lblCH3A
        '
        resources.ApplyResources(Me.lblCH3A, "lblCH3A")
        Me.lblCH3A.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblCH3A.Name = "lblCH3A"
        '
        'lblCH4A
        '
        resources.ApplyResources(Me.lblCH4A, "lblCH4A")
        Me.lblCH4A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCH4A.Name = "lblCH4A"
        '
        'lblCH5A
        '
        resources.ApplyResources(Me.lblCH5A, "lblCH5A")
        Me.lblCH5A.ForeColor = System.Drawing.Color.Lime
        Me.lblCH5A.Name = "lblCH5A"
        '
        'lblCH6A
        '
        resources.ApplyResources(Me.lblCH6A, "lblCH6A")
        Me.lblCH6A.ForeColor = System.Drawing.Color.Aqua
        Me.lblCH6A.Name = "lblCH6A"
        '
        'lblCH7A
        '
        resources.ApplyResources(Me.lblCH7A, "lblCH7A")
        Me.lblCH7A.ForeColor = System.Drawing.Color.Magenta
        Me.lblCH7A.Name = "lblCH7A"
        '
        'lblCH8A
        '
        resources.ApplyResources(Me.lblCH8A, "lblCH8A")
        Me.lblCH8A.ForeColor = System.Drawing.Color.White
        Me.lblCH8A.Name = "lblCH8A"
        '
        'lblCH1B
        '
        resources.ApplyResources(Me.lblCH1B, "lblCH1B")
        Me.lblCH1B.ForeColor = System.Drawing.Color.Red
        Me.lblCH1B.Name = "lblCH1B"
        '
        'lblCH2B
        '
        resources.ApplyResources(Me.lblCH2B, "lblCH2B")
        Me.lblCH2B.ForeColor = System.Drawing.Color.Yellow
        Me.lblCH2B.Name = "lblCH2B"
        '
        'lblCH3B
        '
        resources.ApplyResources(Me.lblCH3B, "lblCH3B")
        Me.lblCH3B.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblCH3B.Name = "lblCH3B"
        '
        'lblCH4B
        '
        resources.ApplyResources(Me.lblCH4B, "lblCH4B")
        Me.lblCH4B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCH4B.Name = "lblCH4B"
        '
        'lblCH5B
        '
        resources.ApplyResources(Me.lblCH5B, "lblCH5B")
        Me.lblCH5B.ForeColor = System.Drawing.Color.Lime
        Me.lblCH5B.Name = "lblCH5B"
        '
        'lblCH6B
        '
        resources.ApplyResources(Me.lblCH6B, "lblCH6B")
        Me.lblCH6B.ForeColor = System.Drawing.Color.Aqua
        Me.lblCH6B.Name = "lblCH6B"
        '
        'lblCH7B
        '
        resources.ApplyResources(Me.lblCH7B, "lblCH7B")
        Me.lblCH7B.ForeColor = System.Drawing.Color.Magenta
        Me.lblCH7B.Name = "lblCH7B"
        '
        'lblCH8B
        '
        resources.ApplyResources(Me.lblCH8B, "lblCH8B")
        Me.lblCH8B.ForeColor = System.Drawing.Color.White
        Me.lblCH8B.Name = "lblCH8B"
        '
        'lblX
        '
        resources.ApplyResources(Me.lblX, "lblX")
        Me.lblX.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblX.Name = "lblX"
        '
        'lblY
        '
        resources.ApplyResources(Me.lblY, "lblY")
        Me.lblY.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblY.Name = "lblY"
        '
        'lblAX
        '
        resources.ApplyResources(Me.lblAX, "lblAX")
        Me.lblAX.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblAX.Name = "lblAX"
        '
        'lblAY
        '
        resources.ApplyResources(Me.lblAY, "lblAY")
        Me.lblAY.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblAY.Name = "lblAY"
        '
        'lblBX
        '
        resources.ApplyResources(Me.lblBX, "lblBX")
        Me.lblBX.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblBX.Name = "lblBX"
        '
        'lblBY
        '
        resources.ApplyResources(Me.lblBY, "lblBY")
        Me.lblBY.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblBY.Name = "lblBY"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.SandyBrown
        Me.Label18.Name = "Label18"
        '
        'lblDeltaX
        '
        resources.ApplyResources(Me.lblDeltaX, "lblDeltaX")
        Me.lblDeltaX.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblDeltaX.Name = "lblDeltaX"
        '
        'lblDeltaY
        '
        resources.ApplyResources(Me.lblDeltaY, "lblDeltaY")
        Me.lblDeltaY.ForeColor = System.Drawing.Color.SpringGreen
        Me.lblDeltaY.Name = "lblDeltaY"
        '
        'lblDelta1
        '
        resources.ApplyResources(Me.lblDelta1, "lblDelta1")
        Me.lblDelta1.ForeColor = System.Drawing.Color.Red
        Me.lblDelta1.Name = "lblDelta1"
        '
        'lblDelta2
        '
        resources.ApplyResources(Me.lblDelta2, "lblDelta2")
        Me.lblDelta2.ForeColor = System.Drawing.Color.Yellow
        Me.lblDelta2.Name = "lblDelta2"
        '
        'lblDelta3
        '
        resources.ApplyResources(Me.lblDelta3, "lblDelta3")
        Me.lblDelta3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblDelta3.Name = "lblDelta3"
        '
        'lblDelta4
        '
        resources.ApplyResources(Me.lblDelta4, "lblDelta4")
        Me.lblDelta4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDelta4.Name = "lblDelta4"
        '
        'lblDelta5
        '
        resources.ApplyResources(Me.lblDelta5, "lblDelta5")
        Me.lblDelta5.ForeColor = System.Drawing.Color.Lime
        Me.lblDelta5.Name = "lblDelta5"
        '
        'lblDelta6
        '
        resources.ApplyResources(Me.lblDelta6, "lblDelta6")
        Me.lblDelta6.ForeColor = System.Drawing.Color.Aqua
        Me.lblDelta6.Name = "lblDelta6"
        '
        'lblDelta7
        '
        resources.ApplyResources(Me.lblDelta7, "lblDelta7")
        Me.lblDelta7.ForeColor = System.Drawing.Color.Magenta
        Me.lblDelta7.Name = "lblDelta7"
        '
        'lblDelta8
        '
        resources.ApplyResources(Me.lblDelta8, "lblDelta8")
        Me.lblDelta8.ForeColor = System.Drawing.Color.White
        Me.lblDelta8.Name = "lblDelta8"
        '
        'tpDB
        '
        Me.tpDB.Controls.Add(Me.dgvDigitalBus)
        Me.tpDB.Controls.Add(Me.TableLayoutPanel4)
        Me.tpDB.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpDB, "tpDB")
        Me.tpDB.Name = "tpDB"
        '
        'dgvDigitalBus
        '
        Me.dgvDigitalBus.AllowUserToAddRows = False
        Me.dgvDigitalBus.AllowUserToDeleteRows = False
        Me.dgvDigitalBus.AllowUserToResizeColumns = False
        Me.dgvDigitalBus.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDigitalBus.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDigitalBus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDigitalBus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.dgvDigitalBus.ContextMenuStrip = Me.cmsDGV
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDigitalBus.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvDigitalBus, "dgvDigitalBus")
        Me.dgvDigitalBus.Name = "dgvDigitalBus"
        Me.dgvDigitalBus.ReadOnly = True
        Me.dgvDigitalBus.RowHeadersVisible = False
        Me.dgvDigitalBus.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvDigitalBus.RowTemplate.Height = 24
        Me.dgvDigitalBus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.FillWeight = 120.0!
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'cmsDGV
        '
        Me.cmsDGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem, Me.ClearToolStripMenuItem})
        Me.cmsDGV.Name = "cmsDGV"
        resources.ApplyResources(Me.cmsDGV, "cmsDGV")
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        resources.ApplyResources(Me.DeleteToolStripMenuItem, "DeleteToolStripMenuItem")
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        resources.ApplyResources(Me.ClearToolStripMenuItem, "ClearToolStripMenuItem")
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbbBusChannel, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btnAddBits, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtMask, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label21, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'cbbBusChannel
        '
        Me.cbbBusChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbBusChannel.FormattingEnabled = True
        resources.ApplyResources(Me.cbbBusChannel, "cbbBusChannel")
        Me.cbbBusChannel.Name = "cbbBusChannel"
        '
        'btnAddBits
        '
        resources.ApplyResources(Me.btnAddBits, "btnAddBits")
        Me.btnAddBits.Name = "btnAddBits"
        Me.btnAddBits.UseVisualStyleBackColor = True
        '
        'txtMask
        '
        Me.txtMask.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtMask, "txtMask")
        Me.txtMask.Name = "txtMask"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'pnlNormal
        '
        Me.pnlNormal.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.pnlNormal, "pnlNormal")
        Me.pnlNormal.Name = "pnlNormal"
        '
        'pnlFFT
        '
        Me.pnlFFT.BackColor = System.Drawing.Color.Black
        Me.pnlFFT.Controls.Add(Me.lblWindowSize)
        Me.pnlFFT.Controls.Add(Me.pbDFT)
        Me.pnlFFT.Controls.Add(Me.chartDFT)
        Me.pnlFFT.Controls.Add(Me.tsFFT)
        resources.ApplyResources(Me.pnlFFT, "pnlFFT")
        Me.pnlFFT.Name = "pnlFFT"
        '
        'lblWindowSize
        '
        resources.ApplyResources(Me.lblWindowSize, "lblWindowSize")
        Me.lblWindowSize.BackColor = System.Drawing.Color.Transparent
        Me.lblWindowSize.ForeColor = System.Drawing.Color.Transparent
        Me.lblWindowSize.Name = "lblWindowSize"
        '
        'pbDFT
        '
        Me.pbDFT.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.pbDFT, "pbDFT")
        Me.pbDFT.ColorBackGround = System.Drawing.Color.Gray
        Me.pbDFT.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbDFT.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbDFT.ColorText = System.Drawing.Color.White
        Me.pbDFT.ForeColor = System.Drawing.Color.White
        Me.pbDFT.Name = "pbDFT"
        Me.pbDFT.Position = 0
        Me.pbDFT.PositionMax = 100
        Me.pbDFT.PositionMin = 0
        Me.pbDFT.SteepDistance = CType(0, Byte)
        Me.pbDFT.SteepWidth = CType(1, Byte)
        Me.pbDFT.TextShadow = False
        '
        'chartDFT
        '
        Me.chartDFT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chartDFT.BorderlineWidth = 10
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.Minimum = 0R
        ChartArea1.AxisX.MinorGrid.Interval = 1R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.Minimum = 0R
        ChartArea1.AxisY.MinorGrid.Interval = 1R
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.BackColor = System.Drawing.Color.Black
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.Name = "ChartArea1"
        Me.chartDFT.ChartAreas.Add(ChartArea1)
        resources.ApplyResources(Me.chartDFT, "chartDFT")
        Me.chartDFT.Name = "chartDFT"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series1.Color = System.Drawing.Color.Red
        Series1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Name = "Series1"
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series2.Color = System.Drawing.Color.Yellow
        Series2.Name = "Series2"
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Color = System.Drawing.Color.DodgerBlue
        Series3.Name = "Series3"
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series4.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series4.Name = "Series4"
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series5.Color = System.Drawing.Color.Lime
        Series5.Name = "Series5"
        Series5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series6.Color = System.Drawing.Color.Aqua
        Series6.Name = "Series6"
        Series6.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series7.Color = System.Drawing.Color.Fuchsia
        Series7.Name = "Series7"
        Series7.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series8.Color = System.Drawing.Color.White
        Series8.Name = "Series8"
        Series8.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Me.chartDFT.Series.Add(Series1)
        Me.chartDFT.Series.Add(Series2)
        Me.chartDFT.Series.Add(Series3)
        Me.chartDFT.Series.Add(Series4)
        Me.chartDFT.Series.Add(Series5)
        Me.chartDFT.Series.Add(Series6)
        Me.chartDFT.Series.Add(Series7)
        Me.chartDFT.Series.Add(Series8)
        Me.chartDFT.SuppressExceptions = True
        '
        'tsFFT
        '
        Me.tsFFT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tsFFT, "tsFFT")
        Me.tsFFT.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsFFT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.tscbXAxisType, Me.ToolStripLabel4, Me.tscbYAxisType})
        Me.tsFFT.Name = "tsFFT"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'tscbXAxisType
        '
        Me.tscbXAxisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbXAxisType.DropDownWidth = 100
        resources.ApplyResources(Me.tscbXAxisType, "tscbXAxisType")
        Me.tscbXAxisType.Items.AddRange(New Object() {resources.GetString("tscbXAxisType.Items"), resources.GetString("tscbXAxisType.Items1")})
        Me.tscbXAxisType.Name = "tscbXAxisType"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'tscbYAxisType
        '
        Me.tscbYAxisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbYAxisType.DropDownWidth = 100
        resources.ApplyResources(Me.tscbYAxisType, "tscbYAxisType")
        Me.tscbYAxisType.Items.AddRange(New Object() {resources.GetString("tscbYAxisType.Items"), resources.GetString("tscbYAxisType.Items1")})
        Me.tscbYAxisType.Name = "tscbYAxisType"
        '
        'pnlPlotXY
        '
        Me.pnlPlotXY.BackColor = System.Drawing.Color.Black
        Me.pnlPlotXY.Controls.Add(Me.chkFixedRatio)
        Me.pnlPlotXY.Controls.Add(Me.chkAlpha)
        Me.pnlPlotXY.Controls.Add(Me.tsXYTrigger)
        resources.ApplyResources(Me.pnlPlotXY, "pnlPlotXY")
        Me.pnlPlotXY.Name = "pnlPlotXY"
        '
        'chkFixedRatio
        '
        resources.ApplyResources(Me.chkFixedRatio, "chkFixedRatio")
        Me.chkFixedRatio.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkFixedRatio.ForeColor = System.Drawing.Color.White
        Me.chkFixedRatio.Name = "chkFixedRatio"
        Me.chkFixedRatio.UseVisualStyleBackColor = False
        '
        'chkAlpha
        '
        resources.ApplyResources(Me.chkAlpha, "chkAlpha")
        Me.chkAlpha.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAlpha.ForeColor = System.Drawing.Color.White
        Me.chkAlpha.Name = "chkAlpha"
        Me.chkAlpha.UseVisualStyleBackColor = False
        '
        'tsXYTrigger
        '
        Me.tsXYTrigger.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tsXYTrigger.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsXYTrigger.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslXAxis, Me.tscXAxis})
        resources.ApplyResources(Me.tsXYTrigger, "tsXYTrigger")
        Me.tsXYTrigger.Name = "tsXYTrigger"
        '
        'tslXAxis
        '
        Me.tslXAxis.BackColor = System.Drawing.Color.Transparent
        Me.tslXAxis.ForeColor = System.Drawing.Color.White
        Me.tslXAxis.Name = "tslXAxis"
        resources.ApplyResources(Me.tslXAxis, "tslXAxis")
        '
        'tscXAxis
        '
        Me.tscXAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscXAxis.Name = "tscXAxis"
        resources.ApplyResources(Me.tscXAxis, "tscXAxis")
        '
        'tsTools
        '
        Me.tsTools.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tsTools, "tsTools")
        Me.tsTools.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.tsTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnClip, Me.tsbPaintingType, Me.ToolStripButton1, Me.ToolStripButton11, Me.tsbScope, Me.tsbZoom, Me.tsbResetZoom, Me.tsbClearPlot, Me.tsbMarkA, Me.tsbMarkB, Me.tsbClearMark})
        Me.tsTools.Name = "tsTools"
        '
        'btnClip
        '
        resources.ApplyResources(Me.btnClip, "btnClip")
        Me.btnClip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnClip.Name = "btnClip"
        '
        'tsbPaintingType
        '
        Me.tsbPaintingType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPaintingType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiNormal, Me.tsmiFFT, Me.tsmiPlotXY, Me.tsmiStatistics})
        resources.ApplyResources(Me.tsbPaintingType, "tsbPaintingType")
        Me.tsbPaintingType.Name = "tsbPaintingType"
        '
        'tsmiNormal
        '
        Me.tsmiNormal.Checked = True
        Me.tsmiNormal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiNormal.Name = "tsmiNormal"
        resources.ApplyResources(Me.tsmiNormal, "tsmiNormal")
        Me.tsmiNormal.Tag = "0"
        '
        'tsmiFFT
        '
        Me.tsmiFFT.Name = "tsmiFFT"
        resources.ApplyResources(Me.tsmiFFT, "tsmiFFT")
        Me.tsmiFFT.Tag = "1"
        '
        'tsmiPlotXY
        '
        Me.tsmiPlotXY.Name = "tsmiPlotXY"
        resources.ApplyResources(Me.tsmiPlotXY, "tsmiPlotXY")
        Me.tsmiPlotXY.Tag = "2"
        '
        'tsmiStatistics
        '
        Me.tsmiStatistics.Name = "tsmiStatistics"
        resources.ApplyResources(Me.tsmiStatistics, "tsmiStatistics")
        Me.tsmiStatistics.Tag = "3"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavetxtToolStripMenuItem, Me.SavejpgToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'SavetxtToolStripMenuItem
        '
        Me.SavetxtToolStripMenuItem.Name = "SavetxtToolStripMenuItem"
        resources.ApplyResources(Me.SavetxtToolStripMenuItem, "SavetxtToolStripMenuItem")
        '
        'SavejpgToolStripMenuItem
        '
        Me.SavejpgToolStripMenuItem.Name = "SavejpgToolStripMenuItem"
        resources.ApplyResources(Me.SavejpgToolStripMenuItem, "SavejpgToolStripMenuItem")
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Name = "ToolStripButton11"
        resources.ApplyResources(Me.ToolStripButton11, "ToolStripButton11")
        '
        'tsbScope
        '
        Me.tsbScope.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbScope.Image = My.Resources.Resources.ScopeON
        resources.ApplyResources(Me.tsbScope, "tsbScope")
        Me.tsbScope.Name = "tsbScope"
        '
        'tsbZoom
        '
        Me.tsbZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbZoom, "tsbZoom")
        Me.tsbZoom.Image = My.Resources.Resources.ZoomOFF
        Me.tsbZoom.Name = "tsbZoom"
        '
        'tsbResetZoom
        '
        Me.tsbResetZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbResetZoom, "tsbResetZoom")
        Me.tsbResetZoom.Image = My.Resources.Resources.ZoomReset
        Me.tsbResetZoom.Name = "tsbResetZoom"
        '
        'tsbClearPlot
        '
        Me.tsbClearPlot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearPlot.Image = My.Resources.Resources.PlotClear
        resources.ApplyResources(Me.tsbClearPlot, "tsbClearPlot")
        Me.tsbClearPlot.Name = "tsbClearPlot"
        '
        'tsbMarkA
        '
        Me.tsbMarkA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbMarkA, "tsbMarkA")
        Me.tsbMarkA.Image = My.Resources.Resources.MarkA
        Me.tsbMarkA.Name = "tsbMarkA"
        '
        'tsbMarkB
        '
        Me.tsbMarkB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbMarkB, "tsbMarkB")
        Me.tsbMarkB.Image = My.Resources.Resources.MarkB
        Me.tsbMarkB.Name = "tsbMarkB"
        '
        'tsbClearMark
        '
        Me.tsbClearMark.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsbClearMark, "tsbClearMark")
        Me.tsbClearMark.Image = My.Resources.Resources.MarkC
        Me.tsbClearMark.Name = "tsbClearMark"
        '
        'SaveFileDialog1
        '
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'SaveFileDialog2
        '
        resources.ApplyResources(Me.SaveFileDialog2, "SaveFileDialog2")
        '
        'bwDFT
        '
        Me.bwDFT.WorkerReportsProgress = True
        Me.bwDFT.WorkerSupportsCancellation = True
        '
        'Scope_Chart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.scSub)
        Me.Name = "Scope_Chart"
        Me.ShowIcon = False
        Me.scSub.Panel1.ResumeLayout(False)
        Me.scSub.Panel2.ResumeLayout(False)
        Me.scSub.Panel2.PerformLayout()
        CType(Me.scSub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSub.ResumeLayout(False)
        Me.TabControlEx1.ResumeLayout(False)
        Me.tpChannel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpLine.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tpGridSetting.ResumeLayout(False)
        Me.tlpDigitalBus.ResumeLayout(False)
        Me.tlpDigitalBus.PerformLayout()
        CType(Me.tbTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpAutoScale.ResumeLayout(False)
        Me.tlpAutoScale.PerformLayout()
        Me.pnlXMax.ResumeLayout(False)
        Me.pnlXMax.PerformLayout()
        Me.pnlXMin.ResumeLayout(False)
        Me.pnlXMin.PerformLayout()
        Me.pnlXAutoScale.ResumeLayout(False)
        Me.pnlXAutoScale.PerformLayout()
        Me.pnlYMin.ResumeLayout(False)
        Me.pnlYMin.PerformLayout()
        Me.pnlYMax.ResumeLayout(False)
        Me.pnlYMax.PerformLayout()
        Me.pnlYAutoScale.ResumeLayout(False)
        Me.pnlYAutoScale.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.tbXColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbYRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMark.ResumeLayout(False)
        Me.tlpMarks.ResumeLayout(False)
        Me.tlpMarks.PerformLayout()
        Me.tpDB.ResumeLayout(False)
        CType(Me.dgvDigitalBus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsDGV.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.pnlFFT.ResumeLayout(False)
        Me.pnlFFT.PerformLayout()
        CType(Me.chartDFT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsFFT.ResumeLayout(False)
        Me.tsFFT.PerformLayout()
        Me.pnlPlotXY.ResumeLayout(False)
        Me.pnlPlotXY.PerformLayout()
        Me.tsXYTrigger.ResumeLayout(False)
        Me.tsXYTrigger.PerformLayout()
        Me.tsTools.ResumeLayout(False)
        Me.tsTools.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
