<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingMotorData_DefineNewMotor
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
        Me.tcForm = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cbbCurrentUnit = New System.Windows.Forms.ComboBox()
        Me.tlpSetting1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbConUnit = New System.Windows.Forms.ComboBox()
        Me.cbbPeakUnit = New System.Windows.Forms.ComboBox()
        Me.lblPolePitchUnit = New System.Windows.Forms.Label()
        Me.lblPeakCurrentTimeUnit = New System.Windows.Forms.Label()
        Me.txtPolePitch = New System.Windows.Forms.TextBox()
        Me.lblPolePitch = New System.Windows.Forms.Label()
        Me.txtPeakCurrentTime = New System.Windows.Forms.TextBox()
        Me.lblPeakCurrentTime = New System.Windows.Forms.Label()
        Me.lblMotorType = New System.Windows.Forms.Label()
        Me.txtConCurrent = New System.Windows.Forms.TextBox()
        Me.lblConCurrent = New System.Windows.Forms.Label()
        Me.txtPeakCurrent = New System.Windows.Forms.TextBox()
        Me.lblPeakCurrent = New System.Windows.Forms.Label()
        Me.lblMotorName = New System.Windows.Forms.Label()
        Me.txtMotorName = New System.Windows.Forms.TextBox()
        Me.cbbMotorType = New System.Windows.Forms.ComboBox()
        Me.lblCurrentUnit = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tcFbselection = New System.Windows.Forms.TabControl()
        Me.tpIncremental = New System.Windows.Forms.TabPage()
        Me.tlpIncremental = New System.Windows.Forms.TableLayoutPanel()
        Me.lblABEncResUnit = New System.Windows.Forms.Label()
        Me.lblABEncRes = New System.Windows.Forms.Label()
        Me.txtABEncRes = New System.Windows.Forms.TextBox()
        Me.tpSinCos = New System.Windows.Forms.TabPage()
        Me.tlpSinCos = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSinCosEncResUnit = New System.Windows.Forms.Label()
        Me.lblSinCosEncResResult = New System.Windows.Forms.Label()
        Me.lblSinCosEncRes = New System.Windows.Forms.Label()
        Me.lblFundCycleCnt = New System.Windows.Forms.Label()
        Me.txtFundCycleCnt = New System.Windows.Forms.TextBox()
        Me.lblInterpolationFactor = New System.Windows.Forms.Label()
        Me.txtInterpolationFactor = New System.Windows.Forms.TextBox()
        Me.tpBissC = New System.Windows.Forms.TabPage()
        Me.tlpBissC = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBissCEncResUnit = New System.Windows.Forms.Label()
        Me.lblBissCEncResResult = New System.Windows.Forms.Label()
        Me.lblBissCEncRes = New System.Windows.Forms.Label()
        Me.lblBissCMultiTurn = New System.Windows.Forms.Label()
        Me.txtBissCMultiTurn = New System.Windows.Forms.TextBox()
        Me.lblBissCSingleTurn = New System.Windows.Forms.Label()
        Me.txtBissCSingleTurn = New System.Windows.Forms.TextBox()
        Me.tpTamagawa = New System.Windows.Forms.TabPage()
        Me.lblFeedbackSelection = New System.Windows.Forms.Label()
        Me.cbbFeedbackSelection = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.tcForm.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.tlpSetting1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tcFbselection.SuspendLayout()
        Me.tpIncremental.SuspendLayout()
        Me.tlpIncremental.SuspendLayout()
        Me.tpSinCos.SuspendLayout()
        Me.tlpSinCos.SuspendLayout()
        Me.tpBissC.SuspendLayout()
        Me.tlpBissC.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcForm
        '
        Me.tcForm.Controls.Add(Me.TabPage1)
        Me.tcForm.Controls.Add(Me.TabPage2)
        Me.tcForm.Dock = System.Windows.Forms.DockStyle.Top
        Me.tcForm.Location = New System.Drawing.Point(0, 0)
        Me.tcForm.Multiline = True
        Me.tcForm.Name = "tcForm"
        Me.tcForm.Padding = New System.Drawing.Point(0, 0)
        Me.tcForm.SelectedIndex = 0
        Me.tcForm.Size = New System.Drawing.Size(463, 344)
        Me.tcForm.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cbbCurrentUnit)
        Me.TabPage1.Controls.Add(Me.tlpSetting1)
        Me.TabPage1.Controls.Add(Me.lblCurrentUnit)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(455, 317)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cbbCurrentUnit
        '
        Me.cbbCurrentUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCurrentUnit.FormattingEnabled = True
        Me.cbbCurrentUnit.Items.AddRange(New Object() {"Apk", "Arms"})
        Me.cbbCurrentUnit.Location = New System.Drawing.Point(313, 261)
        Me.cbbCurrentUnit.Name = "cbbCurrentUnit"
        Me.cbbCurrentUnit.Size = New System.Drawing.Size(93, 22)
        Me.cbbCurrentUnit.TabIndex = 3
        Me.cbbCurrentUnit.Visible = False
        '
        'tlpSetting1
        '
        Me.tlpSetting1.ColumnCount = 3
        Me.tlpSetting1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpSetting1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpSetting1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpSetting1.Controls.Add(Me.cbbConUnit, 2, 3)
        Me.tlpSetting1.Controls.Add(Me.cbbPeakUnit, 2, 2)
        Me.tlpSetting1.Controls.Add(Me.lblPolePitchUnit, 2, 5)
        Me.tlpSetting1.Controls.Add(Me.lblPeakCurrentTimeUnit, 2, 4)
        Me.tlpSetting1.Controls.Add(Me.txtPolePitch, 1, 5)
        Me.tlpSetting1.Controls.Add(Me.lblPolePitch, 0, 5)
        Me.tlpSetting1.Controls.Add(Me.txtPeakCurrentTime, 1, 4)
        Me.tlpSetting1.Controls.Add(Me.lblPeakCurrentTime, 0, 4)
        Me.tlpSetting1.Controls.Add(Me.lblMotorType, 0, 1)
        Me.tlpSetting1.Controls.Add(Me.txtConCurrent, 1, 3)
        Me.tlpSetting1.Controls.Add(Me.lblConCurrent, 0, 3)
        Me.tlpSetting1.Controls.Add(Me.txtPeakCurrent, 1, 2)
        Me.tlpSetting1.Controls.Add(Me.lblPeakCurrent, 0, 2)
        Me.tlpSetting1.Controls.Add(Me.lblMotorName, 0, 0)
        Me.tlpSetting1.Controls.Add(Me.txtMotorName, 1, 0)
        Me.tlpSetting1.Controls.Add(Me.cbbMotorType, 1, 1)
        Me.tlpSetting1.Location = New System.Drawing.Point(10, 16)
        Me.tlpSetting1.Name = "tlpSetting1"
        Me.tlpSetting1.RowCount = 6
        Me.tlpSetting1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSetting1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSetting1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSetting1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSetting1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSetting1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSetting1.Size = New System.Drawing.Size(432, 222)
        Me.tlpSetting1.TabIndex = 0
        '
        'cbbConUnit
        '
        Me.cbbConUnit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbbConUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbConUnit.FormattingEnabled = True
        Me.cbbConUnit.Items.AddRange(New Object() {"Apk", "Arms"})
        Me.cbbConUnit.Location = New System.Drawing.Point(347, 116)
        Me.cbbConUnit.Name = "cbbConUnit"
        Me.cbbConUnit.Size = New System.Drawing.Size(82, 22)
        Me.cbbConUnit.TabIndex = 4
        '
        'cbbPeakUnit
        '
        Me.cbbPeakUnit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbbPeakUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPeakUnit.FormattingEnabled = True
        Me.cbbPeakUnit.Items.AddRange(New Object() {"Apk", "Arms"})
        Me.cbbPeakUnit.Location = New System.Drawing.Point(347, 80)
        Me.cbbPeakUnit.Name = "cbbPeakUnit"
        Me.cbbPeakUnit.Size = New System.Drawing.Size(82, 22)
        Me.cbbPeakUnit.TabIndex = 4
        '
        'lblPolePitchUnit
        '
        Me.lblPolePitchUnit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPolePitchUnit.AutoSize = True
        Me.lblPolePitchUnit.Location = New System.Drawing.Point(347, 194)
        Me.lblPolePitchUnit.Name = "lblPolePitchUnit"
        Me.lblPolePitchUnit.Size = New System.Drawing.Size(29, 14)
        Me.lblPolePitchUnit.TabIndex = 6
        Me.lblPolePitchUnit.Text = "mm"
        '
        'lblPeakCurrentTimeUnit
        '
        Me.lblPeakCurrentTimeUnit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPeakCurrentTimeUnit.AutoSize = True
        Me.lblPeakCurrentTimeUnit.Location = New System.Drawing.Point(347, 155)
        Me.lblPeakCurrentTimeUnit.Name = "lblPeakCurrentTimeUnit"
        Me.lblPeakCurrentTimeUnit.Size = New System.Drawing.Size(25, 14)
        Me.lblPeakCurrentTimeUnit.TabIndex = 5
        Me.lblPeakCurrentTimeUnit.Text = "ms"
        '
        'txtPolePitch
        '
        Me.txtPolePitch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPolePitch.Location = New System.Drawing.Point(183, 190)
        Me.txtPolePitch.Name = "txtPolePitch"
        Me.txtPolePitch.Size = New System.Drawing.Size(150, 22)
        Me.txtPolePitch.TabIndex = 4
        Me.txtPolePitch.Text = "0"
        Me.txtPolePitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPolePitch
        '
        Me.lblPolePitch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPolePitch.AutoSize = True
        Me.lblPolePitch.Location = New System.Drawing.Point(52, 194)
        Me.lblPolePitch.Name = "lblPolePitch"
        Me.lblPolePitch.Size = New System.Drawing.Size(68, 14)
        Me.lblPolePitch.TabIndex = 3
        Me.lblPolePitch.Text = "Pole Pitch"
        '
        'txtPeakCurrentTime
        '
        Me.txtPeakCurrentTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPeakCurrentTime.Location = New System.Drawing.Point(183, 151)
        Me.txtPeakCurrentTime.Name = "txtPeakCurrentTime"
        Me.txtPeakCurrentTime.Size = New System.Drawing.Size(150, 22)
        Me.txtPeakCurrentTime.TabIndex = 4
        Me.txtPeakCurrentTime.Text = "1000"
        Me.txtPeakCurrentTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPeakCurrentTime
        '
        Me.lblPeakCurrentTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPeakCurrentTime.AutoSize = True
        Me.lblPeakCurrentTime.Location = New System.Drawing.Point(24, 155)
        Me.lblPeakCurrentTime.Name = "lblPeakCurrentTime"
        Me.lblPeakCurrentTime.Size = New System.Drawing.Size(123, 14)
        Me.lblPeakCurrentTime.TabIndex = 3
        Me.lblPeakCurrentTime.Text = "Peak Current Time"
        '
        'lblMotorType
        '
        Me.lblMotorType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMotorType.AutoSize = True
        Me.lblMotorType.Location = New System.Drawing.Point(48, 47)
        Me.lblMotorType.Name = "lblMotorType"
        Me.lblMotorType.Size = New System.Drawing.Size(76, 14)
        Me.lblMotorType.TabIndex = 3
        Me.lblMotorType.Text = "Motor Type"
        '
        'txtConCurrent
        '
        Me.txtConCurrent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtConCurrent.Location = New System.Drawing.Point(183, 115)
        Me.txtConCurrent.Name = "txtConCurrent"
        Me.txtConCurrent.Size = New System.Drawing.Size(150, 22)
        Me.txtConCurrent.TabIndex = 4
        Me.txtConCurrent.Text = "0"
        Me.txtConCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblConCurrent
        '
        Me.lblConCurrent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblConCurrent.AutoSize = True
        Me.lblConCurrent.Location = New System.Drawing.Point(20, 119)
        Me.lblConCurrent.Name = "lblConCurrent"
        Me.lblConCurrent.Size = New System.Drawing.Size(131, 14)
        Me.lblConCurrent.TabIndex = 3
        Me.lblConCurrent.Text = "Continuous Current"
        '
        'txtPeakCurrent
        '
        Me.txtPeakCurrent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPeakCurrent.Location = New System.Drawing.Point(183, 79)
        Me.txtPeakCurrent.Name = "txtPeakCurrent"
        Me.txtPeakCurrent.Size = New System.Drawing.Size(150, 22)
        Me.txtPeakCurrent.TabIndex = 4
        Me.txtPeakCurrent.Text = "0"
        Me.txtPeakCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPeakCurrent
        '
        Me.lblPeakCurrent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPeakCurrent.AutoSize = True
        Me.lblPeakCurrent.Location = New System.Drawing.Point(41, 83)
        Me.lblPeakCurrent.Name = "lblPeakCurrent"
        Me.lblPeakCurrent.Size = New System.Drawing.Size(90, 14)
        Me.lblPeakCurrent.TabIndex = 3
        Me.lblPeakCurrent.Text = "Peak Current"
        '
        'lblMotorName
        '
        Me.lblMotorName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMotorName.AutoSize = True
        Me.lblMotorName.Location = New System.Drawing.Point(44, 11)
        Me.lblMotorName.Name = "lblMotorName"
        Me.lblMotorName.Size = New System.Drawing.Size(83, 14)
        Me.lblMotorName.TabIndex = 3
        Me.lblMotorName.Text = "Motor Name"
        '
        'txtMotorName
        '
        Me.txtMotorName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMotorName.Location = New System.Drawing.Point(183, 7)
        Me.txtMotorName.Name = "txtMotorName"
        Me.txtMotorName.Size = New System.Drawing.Size(150, 22)
        Me.txtMotorName.TabIndex = 4
        Me.txtMotorName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbbMotorType
        '
        Me.cbbMotorType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbbMotorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbMotorType.FormattingEnabled = True
        Me.cbbMotorType.Items.AddRange(New Object() {"Linear", "Rotary"})
        Me.cbbMotorType.Location = New System.Drawing.Point(183, 43)
        Me.cbbMotorType.Name = "cbbMotorType"
        Me.cbbMotorType.Size = New System.Drawing.Size(150, 22)
        Me.cbbMotorType.TabIndex = 5
        '
        'lblCurrentUnit
        '
        Me.lblCurrentUnit.AutoSize = True
        Me.lblCurrentUnit.Location = New System.Drawing.Point(223, 264)
        Me.lblCurrentUnit.Name = "lblCurrentUnit"
        Me.lblCurrentUnit.Size = New System.Drawing.Size(84, 14)
        Me.lblCurrentUnit.TabIndex = 2
        Me.lblCurrentUnit.Text = "Current Unit"
        Me.lblCurrentUnit.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tcFbselection)
        Me.TabPage2.Controls.Add(Me.lblFeedbackSelection)
        Me.TabPage2.Controls.Add(Me.cbbFeedbackSelection)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(455, 317)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tcFbselection
        '
        Me.tcFbselection.Controls.Add(Me.tpIncremental)
        Me.tcFbselection.Controls.Add(Me.tpSinCos)
        Me.tcFbselection.Controls.Add(Me.tpBissC)
        Me.tcFbselection.Controls.Add(Me.tpTamagawa)
        Me.tcFbselection.Location = New System.Drawing.Point(8, 64)
        Me.tcFbselection.Name = "tcFbselection"
        Me.tcFbselection.SelectedIndex = 0
        Me.tcFbselection.Size = New System.Drawing.Size(441, 250)
        Me.tcFbselection.TabIndex = 6
        '
        'tpIncremental
        '
        Me.tpIncremental.Controls.Add(Me.tlpIncremental)
        Me.tpIncremental.Location = New System.Drawing.Point(4, 23)
        Me.tpIncremental.Name = "tpIncremental"
        Me.tpIncremental.Padding = New System.Windows.Forms.Padding(3)
        Me.tpIncremental.Size = New System.Drawing.Size(433, 223)
        Me.tpIncremental.TabIndex = 0
        Me.tpIncremental.Text = "Incremental"
        Me.tpIncremental.UseVisualStyleBackColor = True
        '
        'tlpIncremental
        '
        Me.tlpIncremental.ColumnCount = 3
        Me.tlpIncremental.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tlpIncremental.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpIncremental.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpIncremental.Controls.Add(Me.lblABEncResUnit, 2, 0)
        Me.tlpIncremental.Controls.Add(Me.lblABEncRes, 0, 0)
        Me.tlpIncremental.Controls.Add(Me.txtABEncRes, 1, 0)
        Me.tlpIncremental.Location = New System.Drawing.Point(6, 15)
        Me.tlpIncremental.Name = "tlpIncremental"
        Me.tlpIncremental.RowCount = 1
        Me.tlpIncremental.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpIncremental.Size = New System.Drawing.Size(421, 36)
        Me.tlpIncremental.TabIndex = 2
        '
        'lblABEncResUnit
        '
        Me.lblABEncResUnit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblABEncResUnit.AutoSize = True
        Me.lblABEncResUnit.Location = New System.Drawing.Point(368, 11)
        Me.lblABEncResUnit.Name = "lblABEncResUnit"
        Me.lblABEncResUnit.Size = New System.Drawing.Size(0, 14)
        Me.lblABEncResUnit.TabIndex = 4
        '
        'lblABEncRes
        '
        Me.lblABEncRes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblABEncRes.AutoSize = True
        Me.lblABEncRes.Location = New System.Drawing.Point(30, 11)
        Me.lblABEncRes.Name = "lblABEncRes"
        Me.lblABEncRes.Size = New System.Drawing.Size(128, 14)
        Me.lblABEncRes.TabIndex = 3
        Me.lblABEncRes.Text = "Encoder Resolution"
        '
        'txtABEncRes
        '
        Me.txtABEncRes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtABEncRes.Location = New System.Drawing.Point(195, 7)
        Me.txtABEncRes.Name = "txtABEncRes"
        Me.txtABEncRes.Size = New System.Drawing.Size(114, 22)
        Me.txtABEncRes.TabIndex = 4
        Me.txtABEncRes.Text = "0"
        Me.txtABEncRes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tpSinCos
        '
        Me.tpSinCos.Controls.Add(Me.tlpSinCos)
        Me.tpSinCos.Location = New System.Drawing.Point(4, 23)
        Me.tpSinCos.Name = "tpSinCos"
        Me.tpSinCos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSinCos.Size = New System.Drawing.Size(433, 223)
        Me.tpSinCos.TabIndex = 1
        Me.tpSinCos.Text = "SinCos"
        Me.tpSinCos.UseVisualStyleBackColor = True
        '
        'tlpSinCos
        '
        Me.tlpSinCos.ColumnCount = 3
        Me.tlpSinCos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tlpSinCos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpSinCos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSinCos.Controls.Add(Me.lblSinCosEncResUnit, 2, 2)
        Me.tlpSinCos.Controls.Add(Me.lblSinCosEncResResult, 1, 2)
        Me.tlpSinCos.Controls.Add(Me.lblSinCosEncRes, 0, 2)
        Me.tlpSinCos.Controls.Add(Me.lblFundCycleCnt, 0, 1)
        Me.tlpSinCos.Controls.Add(Me.txtFundCycleCnt, 1, 1)
        Me.tlpSinCos.Controls.Add(Me.lblInterpolationFactor, 0, 0)
        Me.tlpSinCos.Controls.Add(Me.txtInterpolationFactor, 1, 0)
        Me.tlpSinCos.Location = New System.Drawing.Point(6, 15)
        Me.tlpSinCos.Name = "tlpSinCos"
        Me.tlpSinCos.RowCount = 3
        Me.tlpSinCos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpSinCos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpSinCos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpSinCos.Size = New System.Drawing.Size(421, 109)
        Me.tlpSinCos.TabIndex = 3
        '
        'lblSinCosEncResUnit
        '
        Me.lblSinCosEncResUnit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSinCosEncResUnit.AutoSize = True
        Me.lblSinCosEncResUnit.Location = New System.Drawing.Point(368, 83)
        Me.lblSinCosEncResUnit.Name = "lblSinCosEncResUnit"
        Me.lblSinCosEncResUnit.Size = New System.Drawing.Size(0, 14)
        Me.lblSinCosEncResUnit.TabIndex = 5
        '
        'lblSinCosEncResResult
        '
        Me.lblSinCosEncResResult.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSinCosEncResResult.AutoSize = True
        Me.lblSinCosEncResResult.Location = New System.Drawing.Point(252, 83)
        Me.lblSinCosEncResResult.Name = "lblSinCosEncResResult"
        Me.lblSinCosEncResResult.Size = New System.Drawing.Size(0, 14)
        Me.lblSinCosEncResResult.TabIndex = 7
        '
        'lblSinCosEncRes
        '
        Me.lblSinCosEncRes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSinCosEncRes.AutoSize = True
        Me.lblSinCosEncRes.Location = New System.Drawing.Point(30, 83)
        Me.lblSinCosEncRes.Name = "lblSinCosEncRes"
        Me.lblSinCosEncRes.Size = New System.Drawing.Size(128, 14)
        Me.lblSinCosEncRes.TabIndex = 6
        Me.lblSinCosEncRes.Text = "Encoder Resolution"
        '
        'lblFundCycleCnt
        '
        Me.lblFundCycleCnt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFundCycleCnt.AutoSize = True
        Me.lblFundCycleCnt.Location = New System.Drawing.Point(10, 47)
        Me.lblFundCycleCnt.Name = "lblFundCycleCnt"
        Me.lblFundCycleCnt.Size = New System.Drawing.Size(168, 14)
        Me.lblFundCycleCnt.TabIndex = 3
        Me.lblFundCycleCnt.Text = "Fundamental Cycle Count"
        '
        'txtFundCycleCnt
        '
        Me.txtFundCycleCnt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtFundCycleCnt.Location = New System.Drawing.Point(195, 43)
        Me.txtFundCycleCnt.Name = "txtFundCycleCnt"
        Me.txtFundCycleCnt.Size = New System.Drawing.Size(114, 22)
        Me.txtFundCycleCnt.TabIndex = 4
        Me.txtFundCycleCnt.Text = "1"
        Me.txtFundCycleCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblInterpolationFactor
        '
        Me.lblInterpolationFactor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblInterpolationFactor.AutoSize = True
        Me.lblInterpolationFactor.Location = New System.Drawing.Point(29, 11)
        Me.lblInterpolationFactor.Name = "lblInterpolationFactor"
        Me.lblInterpolationFactor.Size = New System.Drawing.Size(131, 14)
        Me.lblInterpolationFactor.TabIndex = 5
        Me.lblInterpolationFactor.Text = "Interpolation Factor"
        '
        'txtInterpolationFactor
        '
        Me.txtInterpolationFactor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtInterpolationFactor.Location = New System.Drawing.Point(195, 7)
        Me.txtInterpolationFactor.Name = "txtInterpolationFactor"
        Me.txtInterpolationFactor.Size = New System.Drawing.Size(114, 22)
        Me.txtInterpolationFactor.TabIndex = 7
        Me.txtInterpolationFactor.Text = "1"
        Me.txtInterpolationFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tpBissC
        '
        Me.tpBissC.Controls.Add(Me.tlpBissC)
        Me.tpBissC.Location = New System.Drawing.Point(4, 23)
        Me.tpBissC.Name = "tpBissC"
        Me.tpBissC.Size = New System.Drawing.Size(433, 223)
        Me.tpBissC.TabIndex = 3
        Me.tpBissC.Text = "Biss-C"
        Me.tpBissC.UseVisualStyleBackColor = True
        '
        'tlpBissC
        '
        Me.tlpBissC.ColumnCount = 3
        Me.tlpBissC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tlpBissC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpBissC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpBissC.Controls.Add(Me.lblBissCEncResUnit, 2, 2)
        Me.tlpBissC.Controls.Add(Me.lblBissCEncResResult, 1, 2)
        Me.tlpBissC.Controls.Add(Me.lblBissCEncRes, 0, 2)
        Me.tlpBissC.Controls.Add(Me.lblBissCMultiTurn, 0, 1)
        Me.tlpBissC.Controls.Add(Me.txtBissCMultiTurn, 1, 1)
        Me.tlpBissC.Controls.Add(Me.lblBissCSingleTurn, 0, 0)
        Me.tlpBissC.Controls.Add(Me.txtBissCSingleTurn, 1, 0)
        Me.tlpBissC.Location = New System.Drawing.Point(6, 15)
        Me.tlpBissC.Name = "tlpBissC"
        Me.tlpBissC.RowCount = 3
        Me.tlpBissC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpBissC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpBissC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpBissC.Size = New System.Drawing.Size(421, 109)
        Me.tlpBissC.TabIndex = 4
        '
        'lblBissCEncResUnit
        '
        Me.lblBissCEncResUnit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBissCEncResUnit.AutoSize = True
        Me.lblBissCEncResUnit.Location = New System.Drawing.Point(368, 83)
        Me.lblBissCEncResUnit.Name = "lblBissCEncResUnit"
        Me.lblBissCEncResUnit.Size = New System.Drawing.Size(0, 14)
        Me.lblBissCEncResUnit.TabIndex = 5
        '
        'lblBissCEncResResult
        '
        Me.lblBissCEncResResult.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBissCEncResResult.AutoSize = True
        Me.lblBissCEncResResult.Location = New System.Drawing.Point(252, 83)
        Me.lblBissCEncResResult.Name = "lblBissCEncResResult"
        Me.lblBissCEncResResult.Size = New System.Drawing.Size(0, 14)
        Me.lblBissCEncResResult.TabIndex = 7
        '
        'lblBissCEncRes
        '
        Me.lblBissCEncRes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBissCEncRes.AutoSize = True
        Me.lblBissCEncRes.Location = New System.Drawing.Point(30, 83)
        Me.lblBissCEncRes.Name = "lblBissCEncRes"
        Me.lblBissCEncRes.Size = New System.Drawing.Size(128, 14)
        Me.lblBissCEncRes.TabIndex = 6
        Me.lblBissCEncRes.Text = "Encoder Resolution"
        '
        'lblBissCMultiTurn
        '
        Me.lblBissCMultiTurn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBissCMultiTurn.AutoSize = True
        Me.lblBissCMultiTurn.Location = New System.Drawing.Point(27, 47)
        Me.lblBissCMultiTurn.Name = "lblBissCMultiTurn"
        Me.lblBissCMultiTurn.Size = New System.Drawing.Size(135, 14)
        Me.lblBissCMultiTurn.TabIndex = 3
        Me.lblBissCMultiTurn.Text = "Multi-Turn Bit Length"
        '
        'txtBissCMultiTurn
        '
        Me.txtBissCMultiTurn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtBissCMultiTurn.Location = New System.Drawing.Point(195, 43)
        Me.txtBissCMultiTurn.Name = "txtBissCMultiTurn"
        Me.txtBissCMultiTurn.Size = New System.Drawing.Size(114, 22)
        Me.txtBissCMultiTurn.TabIndex = 4
        Me.txtBissCMultiTurn.Text = "1"
        Me.txtBissCMultiTurn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBissCSingleTurn
        '
        Me.lblBissCSingleTurn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblBissCSingleTurn.AutoSize = True
        Me.lblBissCSingleTurn.Location = New System.Drawing.Point(22, 11)
        Me.lblBissCSingleTurn.Name = "lblBissCSingleTurn"
        Me.lblBissCSingleTurn.Size = New System.Drawing.Size(144, 14)
        Me.lblBissCSingleTurn.TabIndex = 5
        Me.lblBissCSingleTurn.Text = "Single Turn Bit Length"
        '
        'txtBissCSingleTurn
        '
        Me.txtBissCSingleTurn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtBissCSingleTurn.Location = New System.Drawing.Point(195, 7)
        Me.txtBissCSingleTurn.Name = "txtBissCSingleTurn"
        Me.txtBissCSingleTurn.Size = New System.Drawing.Size(114, 22)
        Me.txtBissCSingleTurn.TabIndex = 7
        Me.txtBissCSingleTurn.Text = "1"
        Me.txtBissCSingleTurn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tpTamagawa
        '
        Me.tpTamagawa.Location = New System.Drawing.Point(4, 23)
        Me.tpTamagawa.Name = "tpTamagawa"
        Me.tpTamagawa.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTamagawa.Size = New System.Drawing.Size(433, 223)
        Me.tpTamagawa.TabIndex = 2
        Me.tpTamagawa.Text = "Tamagawa"
        Me.tpTamagawa.UseVisualStyleBackColor = True
        '
        'lblFeedbackSelection
        '
        Me.lblFeedbackSelection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFeedbackSelection.AutoSize = True
        Me.lblFeedbackSelection.Location = New System.Drawing.Point(48, 8)
        Me.lblFeedbackSelection.Name = "lblFeedbackSelection"
        Me.lblFeedbackSelection.Size = New System.Drawing.Size(128, 14)
        Me.lblFeedbackSelection.TabIndex = 3
        Me.lblFeedbackSelection.Text = "Feedback Selection"
        '
        'cbbFeedbackSelection
        '
        Me.cbbFeedbackSelection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbbFeedbackSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbFeedbackSelection.FormattingEnabled = True
        Me.cbbFeedbackSelection.Items.AddRange(New Object() {"Incremental A / B", "Sin / Cosin", "Biss-C", "Tamagawa "})
        Me.cbbFeedbackSelection.Location = New System.Drawing.Point(182, 5)
        Me.cbbFeedbackSelection.Name = "cbbFeedbackSelection"
        Me.cbbFeedbackSelection.Size = New System.Drawing.Size(150, 22)
        Me.cbbFeedbackSelection.TabIndex = 5
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnNext, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPrevious, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 344)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(463, 37)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNext.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.btnNext.Location = New System.Drawing.Point(361, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(85, 30)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrevious.Enabled = False
        Me.btnPrevious.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.btnPrevious.Location = New System.Drawing.Point(245, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(85, 30)
        Me.btnPrevious.TabIndex = 0
        Me.btnPrevious.Text = "Previous"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'SettingMotorData_DefineNewMotor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 381)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.tcForm)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingMotorData_DefineNewMotor"
        Me.ShowIcon = False
        Me.Text = "New Motor"
        Me.tcForm.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.tlpSetting1.ResumeLayout(False)
        Me.tlpSetting1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tcFbselection.ResumeLayout(False)
        Me.tpIncremental.ResumeLayout(False)
        Me.tlpIncremental.ResumeLayout(False)
        Me.tlpIncremental.PerformLayout()
        Me.tpSinCos.ResumeLayout(False)
        Me.tlpSinCos.ResumeLayout(False)
        Me.tlpSinCos.PerformLayout()
        Me.tpBissC.ResumeLayout(False)
        Me.tlpBissC.ResumeLayout(False)
        Me.tlpBissC.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcForm As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents tlpSetting1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCurrentUnit As System.Windows.Forms.Label
    Friend WithEvents lblPeakCurrent As System.Windows.Forms.Label
    Friend WithEvents lblMotorName As System.Windows.Forms.Label
    Friend WithEvents txtMotorName As System.Windows.Forms.TextBox
    Friend WithEvents txtConCurrent As System.Windows.Forms.TextBox
    Friend WithEvents lblConCurrent As System.Windows.Forms.Label
    Friend WithEvents txtPeakCurrent As System.Windows.Forms.TextBox
    Friend WithEvents lblMotorType As System.Windows.Forms.Label
    Friend WithEvents cbbMotorType As System.Windows.Forms.ComboBox
    Friend WithEvents txtPeakCurrentTime As System.Windows.Forms.TextBox
    Friend WithEvents lblPeakCurrentTime As System.Windows.Forms.Label
    Friend WithEvents txtPolePitch As System.Windows.Forms.TextBox
    Friend WithEvents lblPolePitch As System.Windows.Forms.Label
    Friend WithEvents lblPeakCurrentTimeUnit As System.Windows.Forms.Label
    Friend WithEvents lblFeedbackSelection As System.Windows.Forms.Label
    Friend WithEvents cbbFeedbackSelection As System.Windows.Forms.ComboBox
    Friend WithEvents tcFbselection As System.Windows.Forms.TabControl
    Friend WithEvents tpIncremental As System.Windows.Forms.TabPage
    Friend WithEvents tlpIncremental As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblABEncRes As System.Windows.Forms.Label
    Friend WithEvents txtABEncRes As System.Windows.Forms.TextBox
    Friend WithEvents tpSinCos As System.Windows.Forms.TabPage
    Friend WithEvents tpTamagawa As System.Windows.Forms.TabPage
    Friend WithEvents tlpSinCos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblFundCycleCnt As System.Windows.Forms.Label
    Friend WithEvents txtFundCycleCnt As System.Windows.Forms.TextBox
    Friend WithEvents lblPolePitchUnit As System.Windows.Forms.Label
    Friend WithEvents lblSinCosEncResResult As System.Windows.Forms.Label
    Friend WithEvents lblSinCosEncRes As System.Windows.Forms.Label
    Friend WithEvents lblInterpolationFactor As System.Windows.Forms.Label
    Friend WithEvents txtInterpolationFactor As System.Windows.Forms.TextBox
    Friend WithEvents cbbCurrentUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblABEncResUnit As System.Windows.Forms.Label
    Friend WithEvents lblSinCosEncResUnit As System.Windows.Forms.Label
    Friend WithEvents tpBissC As System.Windows.Forms.TabPage
    Friend WithEvents tlpBissC As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBissCEncResUnit As System.Windows.Forms.Label
    Friend WithEvents lblBissCEncResResult As System.Windows.Forms.Label
    Friend WithEvents lblBissCEncRes As System.Windows.Forms.Label
    Friend WithEvents lblBissCMultiTurn As System.Windows.Forms.Label
    Friend WithEvents txtBissCMultiTurn As System.Windows.Forms.TextBox
    Friend WithEvents lblBissCSingleTurn As System.Windows.Forms.Label
    Friend WithEvents txtBissCSingleTurn As System.Windows.Forms.TextBox
    Friend WithEvents cbbConUnit As System.Windows.Forms.ComboBox
    Friend WithEvents cbbPeakUnit As System.Windows.Forms.ComboBox
End Class
