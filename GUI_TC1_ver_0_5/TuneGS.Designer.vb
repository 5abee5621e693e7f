<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TuneGS
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TuneGS))
        Me.copyTo2ndGain = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSwitchDelayUnit = New System.Windows.Forms.Label()
        Me.lblSwitch3rdGainPeriod = New System.Windows.Forms.Label()
        Me.txtSwitchDelay = New System.Windows.Forms.TextBox()
        Me.lblSwitchBlendPeriod = New System.Windows.Forms.Label()
        Me.lblSwitch3rdGainPeriodUnit = New System.Windows.Forms.Label()
        Me.lblSwitchDelay = New System.Windows.Forms.Label()
        Me.txtSwitch3rdGainPeriod = New System.Windows.Forms.TextBox()
        Me.lblSwitchBlendPeriodUnit = New System.Windows.Forms.Label()
        Me.lblEmpty = New System.Windows.Forms.Label()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.copyTo1stGain = New System.Windows.Forms.ToolStripMenuItem()
        Me.copyTo3rdGain = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSwitchBlendPeriod = New System.Windows.Forms.TextBox()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.chkVerticalMode = New System.Windows.Forms.CheckBox()
        Me.gbGainSet = New System.Windows.Forms.GroupBox()
        Me.btn3rdCopy = New System.Windows.Forms.Button()
        Me.btn2ndCopy = New System.Windows.Forms.Button()
        Me.btn1stCopy = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPosIKd2 = New System.Windows.Forms.TextBox()
        Me.txtPosIKi2 = New System.Windows.Forms.TextBox()
        Me.txtPosIKp2 = New System.Windows.Forms.TextBox()
        Me.txtPosKi2 = New System.Windows.Forms.TextBox()
        Me.txtPosIKd = New System.Windows.Forms.TextBox()
        Me.lblVelKp = New System.Windows.Forms.Label()
        Me.lblPosIKd = New System.Windows.Forms.Label()
        Me.txtPosIKi = New System.Windows.Forms.TextBox()
        Me.txtVelKp1 = New System.Windows.Forms.TextBox()
        Me.txtVelKi1 = New System.Windows.Forms.TextBox()
        Me.lblPosIKi = New System.Windows.Forms.Label()
        Me.txtPosKp1 = New System.Windows.Forms.TextBox()
        Me.txtPosIKp = New System.Windows.Forms.TextBox()
        Me.txtPosKi1 = New System.Windows.Forms.TextBox()
        Me.lblPosIKp = New System.Windows.Forms.Label()
        Me.txtPosIKp1 = New System.Windows.Forms.TextBox()
        Me.txtPosKi = New System.Windows.Forms.TextBox()
        Me.lblPosKi = New System.Windows.Forms.Label()
        Me.txtPosKp = New System.Windows.Forms.TextBox()
        Me.lblPosKp = New System.Windows.Forms.Label()
        Me.txtVelKi = New System.Windows.Forms.TextBox()
        Me.txtPosIKi1 = New System.Windows.Forms.TextBox()
        Me.lblVelKi = New System.Windows.Forms.Label()
        Me.txtVelKp = New System.Windows.Forms.TextBox()
        Me.txtPosIKd1 = New System.Windows.Forms.TextBox()
        Me.txtVelKp2 = New System.Windows.Forms.TextBox()
        Me.txtVelKi2 = New System.Windows.Forms.TextBox()
        Me.txtPosKp2 = New System.Windows.Forms.TextBox()
        Me.lbl1st = New System.Windows.Forms.Label()
        Me.lbl2nd = New System.Windows.Forms.Label()
        Me.lbl3rd = New System.Windows.Forms.Label()
        Me.gbSource = New System.Windows.Forms.GroupBox()
        Me.cbbSwitchSource = New System.Windows.Forms.ComboBox()
        Me.tlpSwitchSource = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSwitchSourceLight = New System.Windows.Forms.Label()
        Me.txtSwitchSource = New System.Windows.Forms.TextBox()
        Me.gbMode = New System.Windows.Forms.GroupBox()
        Me.cbbMode = New System.Windows.Forms.ComboBox()
        Me.pnlImage = New System.Windows.Forms.Panel()
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSwitchLevel = New System.Windows.Forms.Label()
        Me.txtSwitchLevel = New System.Windows.Forms.TextBox()
        Me.lblSwitchLevelUnit = New System.Windows.Forms.Label()
        Me.lblSwitchhysteresisLevel = New System.Windows.Forms.Label()
        Me.txtSwitchHysteresisLevel = New System.Windows.Forms.TextBox()
        Me.lblSwitchHysteresisLevelUnit = New System.Windows.Forms.Label()
        Me.cms.SuspendLayout()
        Me.tlpTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.gbGainSet.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbSource.SuspendLayout()
        Me.tlpSwitchSource.SuspendLayout()
        Me.gbMode.SuspendLayout()
        Me.tlpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'copyTo2ndGain
        '
        resources.ApplyResources(Me.copyTo2ndGain, "copyTo2ndGain")
        Me.copyTo2ndGain.Name = "copyTo2ndGain"
        Me.copyTo2ndGain.Tag = "1"
        '
        'lblSwitchDelayUnit
        '
        resources.ApplyResources(Me.lblSwitchDelayUnit, "lblSwitchDelayUnit")
        Me.lblSwitchDelayUnit.Name = "lblSwitchDelayUnit"
        '
        'lblSwitch3rdGainPeriod
        '
        resources.ApplyResources(Me.lblSwitch3rdGainPeriod, "lblSwitch3rdGainPeriod")
        Me.lblSwitch3rdGainPeriod.Name = "lblSwitch3rdGainPeriod"
        '
        'txtSwitchDelay
        '
        resources.ApplyResources(Me.txtSwitchDelay, "txtSwitchDelay")
        Me.txtSwitchDelay.Name = "txtSwitchDelay"
        Me.txtSwitchDelay.Tag = "SwitchDelay"
        '
        'lblSwitchBlendPeriod
        '
        resources.ApplyResources(Me.lblSwitchBlendPeriod, "lblSwitchBlendPeriod")
        Me.lblSwitchBlendPeriod.Name = "lblSwitchBlendPeriod"
        '
        'lblSwitch3rdGainPeriodUnit
        '
        resources.ApplyResources(Me.lblSwitch3rdGainPeriodUnit, "lblSwitch3rdGainPeriodUnit")
        Me.lblSwitch3rdGainPeriodUnit.Name = "lblSwitch3rdGainPeriodUnit"
        '
        'lblSwitchDelay
        '
        resources.ApplyResources(Me.lblSwitchDelay, "lblSwitchDelay")
        Me.lblSwitchDelay.Name = "lblSwitchDelay"
        '
        'txtSwitch3rdGainPeriod
        '
        resources.ApplyResources(Me.txtSwitch3rdGainPeriod, "txtSwitch3rdGainPeriod")
        Me.txtSwitch3rdGainPeriod.Name = "txtSwitch3rdGainPeriod"
        Me.txtSwitch3rdGainPeriod.Tag = "Switch3rdGainPeriod"
        '
        'lblSwitchBlendPeriodUnit
        '
        resources.ApplyResources(Me.lblSwitchBlendPeriodUnit, "lblSwitchBlendPeriodUnit")
        Me.lblSwitchBlendPeriodUnit.Name = "lblSwitchBlendPeriodUnit"
        '
        'lblEmpty
        '
        resources.ApplyResources(Me.lblEmpty, "lblEmpty")
        Me.lblEmpty.Name = "lblEmpty"
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.copyTo1stGain, Me.copyTo2ndGain, Me.copyTo3rdGain})
        Me.cms.Name = "cms"
        resources.ApplyResources(Me.cms, "cms")
        '
        'copyTo1stGain
        '
        resources.ApplyResources(Me.copyTo1stGain, "copyTo1stGain")
        Me.copyTo1stGain.Name = "copyTo1stGain"
        Me.copyTo1stGain.Tag = "0"
        '
        'copyTo3rdGain
        '
        resources.ApplyResources(Me.copyTo3rdGain, "copyTo3rdGain")
        Me.copyTo3rdGain.Name = "copyTo3rdGain"
        Me.copyTo3rdGain.Tag = "2"
        '
        'txtSwitchBlendPeriod
        '
        resources.ApplyResources(Me.txtSwitchBlendPeriod, "txtSwitchBlendPeriod")
        Me.txtSwitchBlendPeriod.Name = "txtSwitchBlendPeriod"
        Me.txtSwitchBlendPeriod.Tag = "SwitchBlendPeriod"
        '
        'tlpTop
        '
        resources.ApplyResources(Me.tlpTop, "tlpTop")
        Me.tlpTop.Controls.Add(Me.lblSwitchDelayUnit, 5, 0)
        Me.tlpTop.Controls.Add(Me.lblSwitch3rdGainPeriod, 0, 1)
        Me.tlpTop.Controls.Add(Me.txtSwitchDelay, 4, 0)
        Me.tlpTop.Controls.Add(Me.lblSwitchBlendPeriod, 0, 0)
        Me.tlpTop.Controls.Add(Me.lblSwitch3rdGainPeriodUnit, 2, 1)
        Me.tlpTop.Controls.Add(Me.txtSwitchBlendPeriod, 1, 0)
        Me.tlpTop.Controls.Add(Me.lblSwitchDelay, 3, 0)
        Me.tlpTop.Controls.Add(Me.txtSwitch3rdGainPeriod, 1, 1)
        Me.tlpTop.Controls.Add(Me.lblSwitchBlendPeriodUnit, 2, 0)
        Me.tlpTop.Controls.Add(Me.lblEmpty, 3, 1)
        Me.tlpTop.ForeColor = System.Drawing.Color.White
        Me.tlpTop.Name = "tlpTop"
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pnlMain, "pnlMain")
        Me.pnlMain.Controls.Add(Me.chkVerticalMode)
        Me.pnlMain.Controls.Add(Me.gbGainSet)
        Me.pnlMain.Controls.Add(Me.gbSource)
        Me.pnlMain.Controls.Add(Me.gbMode)
        Me.pnlMain.Controls.Add(Me.pnlImage)
        Me.pnlMain.Name = "pnlMain"
        '
        'chkVerticalMode
        '
        resources.ApplyResources(Me.chkVerticalMode, "chkVerticalMode")
        Me.chkVerticalMode.ForeColor = System.Drawing.Color.White
        Me.chkVerticalMode.Name = "chkVerticalMode"
        Me.chkVerticalMode.UseVisualStyleBackColor = True
        '
        'gbGainSet
        '
        Me.gbGainSet.Controls.Add(Me.btn3rdCopy)
        Me.gbGainSet.Controls.Add(Me.btn2ndCopy)
        Me.gbGainSet.Controls.Add(Me.btn1stCopy)
        Me.gbGainSet.Controls.Add(Me.TableLayoutPanel1)
        Me.gbGainSet.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbGainSet, "gbGainSet")
        Me.gbGainSet.Name = "gbGainSet"
        Me.gbGainSet.TabStop = False
        '
        'btn3rdCopy
        '
        Me.btn3rdCopy.ContextMenuStrip = Me.cms
        Me.btn3rdCopy.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btn3rdCopy, "btn3rdCopy")
        Me.btn3rdCopy.Name = "btn3rdCopy"
        Me.btn3rdCopy.Tag = "2"
        Me.btn3rdCopy.UseVisualStyleBackColor = True
        '
        'btn2ndCopy
        '
        Me.btn2ndCopy.ContextMenuStrip = Me.cms
        Me.btn2ndCopy.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btn2ndCopy, "btn2ndCopy")
        Me.btn2ndCopy.Name = "btn2ndCopy"
        Me.btn2ndCopy.Tag = "1"
        Me.btn2ndCopy.UseVisualStyleBackColor = True
        '
        'btn1stCopy
        '
        Me.btn1stCopy.ContextMenuStrip = Me.cms
        Me.btn1stCopy.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btn1stCopy, "btn1stCopy")
        Me.btn1stCopy.Name = "btn1stCopy"
        Me.btn1stCopy.Tag = "0"
        Me.btn1stCopy.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKd2, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKi2, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKp2, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosKi2, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKd, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVelKp, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPosIKd, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKi, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVelKp1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVelKi1, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPosIKi, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosKp1, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKp, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosKi1, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPosIKp, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKp1, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosKi, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPosKi, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosKp, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPosKp, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVelKi, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKi1, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVelKi, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVelKp, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosIKd1, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVelKp2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVelKi2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPosKp2, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1st, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl2nd, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl3rd, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtPosIKd2
        '
        resources.ApplyResources(Me.txtPosIKd2, "txtPosIKd2")
        Me.txtPosIKd2.Name = "txtPosIKd2"
        '
        'txtPosIKi2
        '
        resources.ApplyResources(Me.txtPosIKi2, "txtPosIKi2")
        Me.txtPosIKi2.Name = "txtPosIKi2"
        '
        'txtPosIKp2
        '
        resources.ApplyResources(Me.txtPosIKp2, "txtPosIKp2")
        Me.txtPosIKp2.Name = "txtPosIKp2"
        '
        'txtPosKi2
        '
        resources.ApplyResources(Me.txtPosKi2, "txtPosKi2")
        Me.txtPosKi2.Name = "txtPosKi2"
        '
        'txtPosIKd
        '
        resources.ApplyResources(Me.txtPosIKd, "txtPosIKd")
        Me.txtPosIKd.Name = "txtPosIKd"
        '
        'lblVelKp
        '
        resources.ApplyResources(Me.lblVelKp, "lblVelKp")
        Me.lblVelKp.ForeColor = System.Drawing.Color.White
        Me.lblVelKp.Name = "lblVelKp"
        '
        'lblPosIKd
        '
        resources.ApplyResources(Me.lblPosIKd, "lblPosIKd")
        Me.lblPosIKd.ForeColor = System.Drawing.Color.White
        Me.lblPosIKd.Name = "lblPosIKd"
        '
        'txtPosIKi
        '
        resources.ApplyResources(Me.txtPosIKi, "txtPosIKi")
        Me.txtPosIKi.Name = "txtPosIKi"
        '
        'txtVelKp1
        '
        resources.ApplyResources(Me.txtVelKp1, "txtVelKp1")
        Me.txtVelKp1.Name = "txtVelKp1"
        '
        'txtVelKi1
        '
        resources.ApplyResources(Me.txtVelKi1, "txtVelKi1")
        Me.txtVelKi1.Name = "txtVelKi1"
        '
        'lblPosIKi
        '
        resources.ApplyResources(Me.lblPosIKi, "lblPosIKi")
        Me.lblPosIKi.ForeColor = System.Drawing.Color.White
        Me.lblPosIKi.Name = "lblPosIKi"
        '
        'txtPosKp1
        '
        resources.ApplyResources(Me.txtPosKp1, "txtPosKp1")
        Me.txtPosKp1.Name = "txtPosKp1"
        '
        'txtPosIKp
        '
        resources.ApplyResources(Me.txtPosIKp, "txtPosIKp")
        Me.txtPosIKp.Name = "txtPosIKp"
        '
        'txtPosKi1
        '
        resources.ApplyResources(Me.txtPosKi1, "txtPosKi1")
        Me.txtPosKi1.Name = "txtPosKi1"
        '
        'lblPosIKp
        '
        resources.ApplyResources(Me.lblPosIKp, "lblPosIKp")
        Me.lblPosIKp.ForeColor = System.Drawing.Color.White
        Me.lblPosIKp.Name = "lblPosIKp"
        '
        'txtPosIKp1
        '
        resources.ApplyResources(Me.txtPosIKp1, "txtPosIKp1")
        Me.txtPosIKp1.Name = "txtPosIKp1"
        '
        'txtPosKi
        '
        resources.ApplyResources(Me.txtPosKi, "txtPosKi")
        Me.txtPosKi.Name = "txtPosKi"
        '
        'lblPosKi
        '
        resources.ApplyResources(Me.lblPosKi, "lblPosKi")
        Me.lblPosKi.ForeColor = System.Drawing.Color.White
        Me.lblPosKi.Name = "lblPosKi"
        '
        'txtPosKp
        '
        resources.ApplyResources(Me.txtPosKp, "txtPosKp")
        Me.txtPosKp.Name = "txtPosKp"
        '
        'lblPosKp
        '
        resources.ApplyResources(Me.lblPosKp, "lblPosKp")
        Me.lblPosKp.ForeColor = System.Drawing.Color.White
        Me.lblPosKp.Name = "lblPosKp"
        '
        'txtVelKi
        '
        resources.ApplyResources(Me.txtVelKi, "txtVelKi")
        Me.txtVelKi.Name = "txtVelKi"
        '
        'txtPosIKi1
        '
        resources.ApplyResources(Me.txtPosIKi1, "txtPosIKi1")
        Me.txtPosIKi1.Name = "txtPosIKi1"
        '
        'lblVelKi
        '
        resources.ApplyResources(Me.lblVelKi, "lblVelKi")
        Me.lblVelKi.ForeColor = System.Drawing.Color.White
        Me.lblVelKi.Name = "lblVelKi"
        '
        'txtVelKp
        '
        resources.ApplyResources(Me.txtVelKp, "txtVelKp")
        Me.txtVelKp.Name = "txtVelKp"
        '
        'txtPosIKd1
        '
        resources.ApplyResources(Me.txtPosIKd1, "txtPosIKd1")
        Me.txtPosIKd1.Name = "txtPosIKd1"
        '
        'txtVelKp2
        '
        resources.ApplyResources(Me.txtVelKp2, "txtVelKp2")
        Me.txtVelKp2.Name = "txtVelKp2"
        '
        'txtVelKi2
        '
        resources.ApplyResources(Me.txtVelKi2, "txtVelKi2")
        Me.txtVelKi2.Name = "txtVelKi2"
        '
        'txtPosKp2
        '
        resources.ApplyResources(Me.txtPosKp2, "txtPosKp2")
        Me.txtPosKp2.Name = "txtPosKp2"
        '
        'lbl1st
        '
        resources.ApplyResources(Me.lbl1st, "lbl1st")
        Me.lbl1st.Name = "lbl1st"
        Me.lbl1st.Tag = "0"
        '
        'lbl2nd
        '
        resources.ApplyResources(Me.lbl2nd, "lbl2nd")
        Me.lbl2nd.Name = "lbl2nd"
        Me.lbl2nd.Tag = "1"
        '
        'lbl3rd
        '
        resources.ApplyResources(Me.lbl3rd, "lbl3rd")
        Me.lbl3rd.Name = "lbl3rd"
        Me.lbl3rd.Tag = "2"
        '
        'gbSource
        '
        Me.gbSource.Controls.Add(Me.cbbSwitchSource)
        Me.gbSource.Controls.Add(Me.tlpSwitchSource)
        Me.gbSource.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbSource, "gbSource")
        Me.gbSource.Name = "gbSource"
        Me.gbSource.TabStop = False
        '
        'cbbSwitchSource
        '
        Me.cbbSwitchSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSwitchSource.FormattingEnabled = True
        Me.cbbSwitchSource.Items.AddRange(New Object() {resources.GetString("cbbSwitchSource.Items"), resources.GetString("cbbSwitchSource.Items1"), resources.GetString("cbbSwitchSource.Items2"), resources.GetString("cbbSwitchSource.Items3")})
        resources.ApplyResources(Me.cbbSwitchSource, "cbbSwitchSource")
        Me.cbbSwitchSource.Name = "cbbSwitchSource"
        '
        'tlpSwitchSource
        '
        resources.ApplyResources(Me.tlpSwitchSource, "tlpSwitchSource")
        Me.tlpSwitchSource.Controls.Add(Me.lblSwitchSourceLight, 1, 0)
        Me.tlpSwitchSource.Controls.Add(Me.txtSwitchSource, 0, 0)
        Me.tlpSwitchSource.Name = "tlpSwitchSource"
        '
        'lblSwitchSourceLight
        '
        resources.ApplyResources(Me.lblSwitchSourceLight, "lblSwitchSourceLight")
        Me.lblSwitchSourceLight.ForeColor = System.Drawing.Color.Red
        Me.lblSwitchSourceLight.Name = "lblSwitchSourceLight"
        '
        'txtSwitchSource
        '
        resources.ApplyResources(Me.txtSwitchSource, "txtSwitchSource")
        Me.txtSwitchSource.Name = "txtSwitchSource"
        '
        'gbMode
        '
        Me.gbMode.Controls.Add(Me.cbbMode)
        Me.gbMode.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbMode, "gbMode")
        Me.gbMode.Name = "gbMode"
        Me.gbMode.TabStop = False
        '
        'cbbMode
        '
        Me.cbbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbMode, "cbbMode")
        Me.cbbMode.FormattingEnabled = True
        Me.cbbMode.Items.AddRange(New Object() {resources.GetString("cbbMode.Items"), resources.GetString("cbbMode.Items1"), resources.GetString("cbbMode.Items2"), resources.GetString("cbbMode.Items3"), resources.GetString("cbbMode.Items4"), resources.GetString("cbbMode.Items5"), resources.GetString("cbbMode.Items6"), resources.GetString("cbbMode.Items7")})
        Me.cbbMode.Name = "cbbMode"
        '
        'pnlImage
        '
        Me.pnlImage.BackgroundImage = My.Resources.Resources.GainRule3_1
        resources.ApplyResources(Me.pnlImage, "pnlImage")
        Me.pnlImage.Name = "pnlImage"
        '
        'tlpBottom
        '
        resources.ApplyResources(Me.tlpBottom, "tlpBottom")
        Me.tlpBottom.Controls.Add(Me.lblSwitchLevel, 0, 0)
        Me.tlpBottom.Controls.Add(Me.txtSwitchLevel, 1, 0)
        Me.tlpBottom.Controls.Add(Me.lblSwitchLevelUnit, 2, 0)
        Me.tlpBottom.Controls.Add(Me.lblSwitchhysteresisLevel, 3, 0)
        Me.tlpBottom.Controls.Add(Me.txtSwitchHysteresisLevel, 4, 0)
        Me.tlpBottom.Controls.Add(Me.lblSwitchHysteresisLevelUnit, 5, 0)
        Me.tlpBottom.ForeColor = System.Drawing.Color.White
        Me.tlpBottom.Name = "tlpBottom"
        '
        'lblSwitchLevel
        '
        resources.ApplyResources(Me.lblSwitchLevel, "lblSwitchLevel")
        Me.lblSwitchLevel.Name = "lblSwitchLevel"
        '
        'txtSwitchLevel
        '
        resources.ApplyResources(Me.txtSwitchLevel, "txtSwitchLevel")
        Me.txtSwitchLevel.Name = "txtSwitchLevel"
        Me.txtSwitchLevel.Tag = "SwitchLevel"
        '
        'lblSwitchLevelUnit
        '
        resources.ApplyResources(Me.lblSwitchLevelUnit, "lblSwitchLevelUnit")
        Me.lblSwitchLevelUnit.Name = "lblSwitchLevelUnit"
        '
        'lblSwitchhysteresisLevel
        '
        resources.ApplyResources(Me.lblSwitchhysteresisLevel, "lblSwitchhysteresisLevel")
        Me.lblSwitchhysteresisLevel.Name = "lblSwitchhysteresisLevel"
        '
        'txtSwitchHysteresisLevel
        '
        resources.ApplyResources(Me.txtSwitchHysteresisLevel, "txtSwitchHysteresisLevel")
        Me.txtSwitchHysteresisLevel.Name = "txtSwitchHysteresisLevel"
        Me.txtSwitchHysteresisLevel.Tag = "SwitchHysteresisLevel"
        '
        'lblSwitchHysteresisLevelUnit
        '
        resources.ApplyResources(Me.lblSwitchHysteresisLevelUnit, "lblSwitchHysteresisLevelUnit")
        Me.lblSwitchHysteresisLevelUnit.Name = "lblSwitchHysteresisLevelUnit"
        '
        'TuneGS
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpBottom)
        Me.Controls.Add(Me.tlpTop)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TuneGS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.cms.ResumeLayout(False)
        Me.tlpTop.ResumeLayout(False)
        Me.tlpTop.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.gbGainSet.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbSource.ResumeLayout(False)
        Me.tlpSwitchSource.ResumeLayout(False)
        Me.tlpSwitchSource.PerformLayout()
        Me.gbMode.ResumeLayout(False)
        Me.tlpBottom.ResumeLayout(False)
        Me.tlpBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents copyTo2ndGain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSwitchDelayUnit As System.Windows.Forms.Label
    Friend WithEvents lblSwitch3rdGainPeriod As System.Windows.Forms.Label
    Friend WithEvents txtSwitchDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblSwitchBlendPeriod As System.Windows.Forms.Label
    Friend WithEvents lblSwitch3rdGainPeriodUnit As System.Windows.Forms.Label
    Friend WithEvents lblSwitchDelay As System.Windows.Forms.Label
    Friend WithEvents txtSwitch3rdGainPeriod As System.Windows.Forms.TextBox
    Friend WithEvents lblSwitchBlendPeriodUnit As System.Windows.Forms.Label
    Friend WithEvents lblEmpty As System.Windows.Forms.Label
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtSwitchBlendPeriod As System.Windows.Forms.TextBox
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents copyTo1stGain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copyTo3rdGain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cbbMode As System.Windows.Forms.ComboBox
    Friend WithEvents pnlImage As System.Windows.Forms.Panel
    Friend WithEvents tlpSwitchSource As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSwitchSourceLight As System.Windows.Forms.Label
    Friend WithEvents txtSwitchSource As System.Windows.Forms.TextBox
    Friend WithEvents cbbSwitchSource As System.Windows.Forms.ComboBox
    Friend WithEvents tlpBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSwitchLevel As System.Windows.Forms.Label
    Friend WithEvents txtSwitchLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblSwitchLevelUnit As System.Windows.Forms.Label
    Friend WithEvents lblSwitchhysteresisLevel As System.Windows.Forms.Label
    Friend WithEvents txtSwitchHysteresisLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblSwitchHysteresisLevelUnit As System.Windows.Forms.Label
    Friend WithEvents gbSource As System.Windows.Forms.GroupBox
    Friend WithEvents gbMode As System.Windows.Forms.GroupBox
    Friend WithEvents txtPosIKd As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKi As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKp As System.Windows.Forms.TextBox
    Friend WithEvents txtPosKp As System.Windows.Forms.TextBox
    Friend WithEvents txtVelKi As System.Windows.Forms.TextBox
    Friend WithEvents lblVelKp As System.Windows.Forms.Label
    Friend WithEvents lblVelKi As System.Windows.Forms.Label
    Friend WithEvents lblPosKp As System.Windows.Forms.Label
    Friend WithEvents lblPosIKp As System.Windows.Forms.Label
    Friend WithEvents lblPosIKi As System.Windows.Forms.Label
    Friend WithEvents lblPosIKd As System.Windows.Forms.Label
    Friend WithEvents txtVelKp As System.Windows.Forms.TextBox
    Friend WithEvents gbGainSet As System.Windows.Forms.GroupBox
    Friend WithEvents txtPosKi As System.Windows.Forms.TextBox
    Friend WithEvents lblPosKi As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtVelKp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtVelKi1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosKp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosKi1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKi1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKi2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosIKp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosKi2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVelKp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVelKi2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPosKp2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl1st As System.Windows.Forms.Label
    Friend WithEvents lbl2nd As System.Windows.Forms.Label
    Friend WithEvents lbl3rd As System.Windows.Forms.Label
    Friend WithEvents btn1stCopy As System.Windows.Forms.Button
    Friend WithEvents btn3rdCopy As System.Windows.Forms.Button
    Friend WithEvents btn2ndCopy As System.Windows.Forms.Button
    Friend WithEvents chkVerticalMode As System.Windows.Forms.CheckBox
End Class
