Partial Class SettingFieldbus
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingFieldbus))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIndex = New System.Windows.Forms.Label()
        Me.lblOD1018 = New System.Windows.Forms.Label()
        Me.lblNo1 = New System.Windows.Forms.Label()
        Me.lblNo2 = New System.Windows.Forms.Label()
        Me.lblNo3 = New System.Windows.Forms.Label()
        Me.lblNo4 = New System.Windows.Forms.Label()
        Me.lbl101801 = New System.Windows.Forms.Label()
        Me.lbl101802 = New System.Windows.Forms.Label()
        Me.lbl101803 = New System.Windows.Forms.Label()
        Me.lbl101804 = New System.Windows.Forms.Label()
        Me.tlpRefresh = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlpFieldbus = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDownloadEDS = New System.Windows.Forms.Label()
        Me.lblActiveNodeID = New System.Windows.Forms.Label()
        Me.lblPendingNodeID = New System.Windows.Forms.Label()
        Me.lblPersistentNodeID = New System.Windows.Forms.Label()
        Me.lblActiveBaudCode = New System.Windows.Forms.Label()
        Me.lblPendingBaudCode = New System.Windows.Forms.Label()
        Me.lblPersistentBaudCode = New System.Windows.Forms.Label()
        Me.txtActiveNodeID = New System.Windows.Forms.TextBox()
        Me.txtPendingNodeID = New System.Windows.Forms.TextBox()
        Me.txtPersistentNodeID = New System.Windows.Forms.TextBox()
        Me.cbbPersistentBaudCode = New System.Windows.Forms.ComboBox()
        Me.txtActiveBaudCode = New System.Windows.Forms.TextBox()
        Me.txtPendingBaudCode = New System.Windows.Forms.TextBox()
        Me.btnDownloadEDS = New System.Windows.Forms.Button()
        Me.btnSaveNodeID = New System.Windows.Forms.Button()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.tcFieldbus = New CSharpWin.TabControlEx()
        Me.tpCAN = New System.Windows.Forms.TabPage()
        Me.tpEtherCAT = New System.Windows.Forms.TabPage()
        Me.tlpTx1603 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbTx_Buf3_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf3_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf3_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf3_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.txtTx_Buf3_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf3_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf3_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf3_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf3_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf3_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtTx_Buf3_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf3_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.tlpTx1602 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbTx_Buf2_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf2_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf2_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf2_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.txtTx_Buf2_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf2_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf2_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf2_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf2_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf2_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtTx_Buf2_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf2_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.tlpTx1601 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbTx_Buf1_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf1_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf1_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.txtTx_Buf1_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf1_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf1_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf1_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf1_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf1_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtTx_Buf1_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf1_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.cbbTx_Buf1_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.tlpRx1A03 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbRx_Buf3_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf3_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf3_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf3_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.txtRx_Buf3_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf3_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf3_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf3_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf3_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf3_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtRx_Buf3_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf3_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.tlpRx1A02 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbRx_Buf2_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf2_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf2_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf2_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.txtRx_Buf2_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf2_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf2_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf2_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf2_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf2_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtRx_Buf2_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf2_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.tlpRx1A01 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbRx_Buf1_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf1_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf1_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf1_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.txtRx_Buf1_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf1_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf1_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf1_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf1_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf1_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtRx_Buf1_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf1_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tlpTx1600 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbTx_Buf0_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf0_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.cbbTx_Buf0_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.txtTx_Buf0_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf0_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf0_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf0_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf0_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf0_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTx_Buf0_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtTx_Buf0_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.cbbTx_Buf0_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tlpRx1A00 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbRx_Buf0_Sub3_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf0_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.cbbRx_Buf0_Sub0_2 = New System.Windows.Forms.ComboBox()
        Me.txtRx_Buf0_Sub3_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf0_Sub3_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf0_Sub2_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf0_Sub2_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf0_Sub1_1 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf0_Sub1_0 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRx_Buf0_Sub0_0 = New System.Windows.Forms.TextBox()
        Me.txtRx_Buf0_Sub0_1 = New System.Windows.Forms.TextBox()
        Me.cbbRx_Buf0_Sub2_2 = New System.Windows.Forms.ComboBox()
        Me.lbl0x1600 = New System.Windows.Forms.Label()
        Me.lbl0x1601 = New System.Windows.Forms.Label()
        Me.lbl0x1A00 = New System.Windows.Forms.Label()
        Me.lbl0x1A01 = New System.Windows.Forms.Label()
        Me.lbl0x1602 = New System.Windows.Forms.Label()
        Me.lbl0x1603 = New System.Windows.Forms.Label()
        Me.lbl0x1A02 = New System.Windows.Forms.Label()
        Me.lbl0x1A03 = New System.Windows.Forms.Label()
        Me.btnApply1600 = New System.Windows.Forms.Button()
        Me.btnApply1A00 = New System.Windows.Forms.Button()
        Me.btnApply1601 = New System.Windows.Forms.Button()
        Me.btnApply1A01 = New System.Windows.Forms.Button()
        Me.btnApply1602 = New System.Windows.Forms.Button()
        Me.btnApply1A02 = New System.Windows.Forms.Button()
        Me.btnApply1603 = New System.Windows.Forms.Button()
        Me.btnApply1A03 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpRefresh.SuspendLayout()
        Me.tlpFieldbus.SuspendLayout()
        Me.tcFieldbus.SuspendLayout()
        Me.tpCAN.SuspendLayout()
        Me.tpEtherCAT.SuspendLayout()
        Me.tlpTx1603.SuspendLayout()
        Me.tlpTx1602.SuspendLayout()
        Me.tlpTx1601.SuspendLayout()
        Me.tlpRx1A03.SuspendLayout()
        Me.tlpRx1A02.SuspendLayout()
        Me.tlpRx1A01.SuspendLayout()
        Me.tlpTx1600.SuspendLayout()
        Me.tlpRx1A00.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblIndex, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOD1018, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNo1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNo2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNo3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNo4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl101801, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl101802, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl101803, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl101804, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblIndex
        '
        resources.ApplyResources(Me.lblIndex, "lblIndex")
        Me.lblIndex.ForeColor = System.Drawing.Color.White
        Me.lblIndex.Name = "lblIndex"
        '
        'lblOD1018
        '
        resources.ApplyResources(Me.lblOD1018, "lblOD1018")
        Me.lblOD1018.ForeColor = System.Drawing.Color.White
        Me.lblOD1018.Name = "lblOD1018"
        '
        'lblNo1
        '
        resources.ApplyResources(Me.lblNo1, "lblNo1")
        Me.lblNo1.ForeColor = System.Drawing.Color.White
        Me.lblNo1.Name = "lblNo1"
        '
        'lblNo2
        '
        resources.ApplyResources(Me.lblNo2, "lblNo2")
        Me.lblNo2.ForeColor = System.Drawing.Color.White
        Me.lblNo2.Name = "lblNo2"
        '
        'lblNo3
        '
        resources.ApplyResources(Me.lblNo3, "lblNo3")
        Me.lblNo3.ForeColor = System.Drawing.Color.White
        Me.lblNo3.Name = "lblNo3"
        '
        'lblNo4
        '
        resources.ApplyResources(Me.lblNo4, "lblNo4")
        Me.lblNo4.ForeColor = System.Drawing.Color.White
        Me.lblNo4.Name = "lblNo4"
        '
        'lbl101801
        '
        resources.ApplyResources(Me.lbl101801, "lbl101801")
        Me.lbl101801.ForeColor = System.Drawing.Color.White
        Me.lbl101801.Name = "lbl101801"
        '
        'lbl101802
        '
        resources.ApplyResources(Me.lbl101802, "lbl101802")
        Me.lbl101802.ForeColor = System.Drawing.Color.White
        Me.lbl101802.Name = "lbl101802"
        '
        'lbl101803
        '
        resources.ApplyResources(Me.lbl101803, "lbl101803")
        Me.lbl101803.ForeColor = System.Drawing.Color.White
        Me.lbl101803.Name = "lbl101803"
        '
        'lbl101804
        '
        resources.ApplyResources(Me.lbl101804, "lbl101804")
        Me.lbl101804.ForeColor = System.Drawing.Color.White
        Me.lbl101804.Name = "lbl101804"
        '
        'tlpRefresh
        '
        resources.ApplyResources(Me.tlpRefresh, "tlpRefresh")
        Me.tlpRefresh.Controls.Add(Me.btnRefresh, 1, 0)
        Me.tlpRefresh.Controls.Add(Me.Label1, 0, 0)
        Me.tlpRefresh.Name = "tlpRefresh"
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'tlpFieldbus
        '
        resources.ApplyResources(Me.tlpFieldbus, "tlpFieldbus")
        Me.tlpFieldbus.Controls.Add(Me.lblDownloadEDS, 0, 0)
        Me.tlpFieldbus.Controls.Add(Me.lblActiveNodeID, 0, 1)
        Me.tlpFieldbus.Controls.Add(Me.lblPendingNodeID, 0, 2)
        Me.tlpFieldbus.Controls.Add(Me.lblPersistentNodeID, 0, 3)
        Me.tlpFieldbus.Controls.Add(Me.lblActiveBaudCode, 0, 4)
        Me.tlpFieldbus.Controls.Add(Me.lblPendingBaudCode, 0, 5)
        Me.tlpFieldbus.Controls.Add(Me.lblPersistentBaudCode, 0, 6)
        Me.tlpFieldbus.Controls.Add(Me.txtActiveNodeID, 1, 1)
        Me.tlpFieldbus.Controls.Add(Me.txtPendingNodeID, 1, 2)
        Me.tlpFieldbus.Controls.Add(Me.txtPersistentNodeID, 1, 3)
        Me.tlpFieldbus.Controls.Add(Me.cbbPersistentBaudCode, 1, 6)
        Me.tlpFieldbus.Controls.Add(Me.txtActiveBaudCode, 1, 4)
        Me.tlpFieldbus.Controls.Add(Me.txtPendingBaudCode, 1, 5)
        Me.tlpFieldbus.Controls.Add(Me.btnDownloadEDS, 1, 0)
        Me.tlpFieldbus.Controls.Add(Me.btnSaveNodeID, 1, 7)
        Me.tlpFieldbus.Controls.Add(Me.lblHint, 0, 7)
        Me.tlpFieldbus.Name = "tlpFieldbus"
        '
        'lblDownloadEDS
        '
        resources.ApplyResources(Me.lblDownloadEDS, "lblDownloadEDS")
        Me.lblDownloadEDS.ForeColor = System.Drawing.Color.White
        Me.lblDownloadEDS.Name = "lblDownloadEDS"
        '
        'lblActiveNodeID
        '
        resources.ApplyResources(Me.lblActiveNodeID, "lblActiveNodeID")
        Me.lblActiveNodeID.ForeColor = System.Drawing.Color.White
        Me.lblActiveNodeID.Name = "lblActiveNodeID"
        '
        'lblPendingNodeID
        '
        resources.ApplyResources(Me.lblPendingNodeID, "lblPendingNodeID")
        Me.lblPendingNodeID.ForeColor = System.Drawing.Color.White
        Me.lblPendingNodeID.Name = "lblPendingNodeID"
        '
        'lblPersistentNodeID
        '
        resources.ApplyResources(Me.lblPersistentNodeID, "lblPersistentNodeID")
        Me.lblPersistentNodeID.ForeColor = System.Drawing.Color.White
        Me.lblPersistentNodeID.Name = "lblPersistentNodeID"
        '
        'lblActiveBaudCode
        '
        resources.ApplyResources(Me.lblActiveBaudCode, "lblActiveBaudCode")
        Me.lblActiveBaudCode.ForeColor = System.Drawing.Color.White
        Me.lblActiveBaudCode.Name = "lblActiveBaudCode"
        '
        'lblPendingBaudCode
        '
        resources.ApplyResources(Me.lblPendingBaudCode, "lblPendingBaudCode")
        Me.lblPendingBaudCode.ForeColor = System.Drawing.Color.White
        Me.lblPendingBaudCode.Name = "lblPendingBaudCode"
        '
        'lblPersistentBaudCode
        '
        resources.ApplyResources(Me.lblPersistentBaudCode, "lblPersistentBaudCode")
        Me.lblPersistentBaudCode.ForeColor = System.Drawing.Color.White
        Me.lblPersistentBaudCode.Name = "lblPersistentBaudCode"
        '
        'txtActiveNodeID
        '
        resources.ApplyResources(Me.txtActiveNodeID, "txtActiveNodeID")
        Me.txtActiveNodeID.Name = "txtActiveNodeID"
        '
        'txtPendingNodeID
        '
        resources.ApplyResources(Me.txtPendingNodeID, "txtPendingNodeID")
        Me.txtPendingNodeID.Name = "txtPendingNodeID"
        '
        'txtPersistentNodeID
        '
        resources.ApplyResources(Me.txtPersistentNodeID, "txtPersistentNodeID")
        Me.txtPersistentNodeID.Name = "txtPersistentNodeID"
        '
        'cbbPersistentBaudCode
        '
        resources.ApplyResources(Me.cbbPersistentBaudCode, "cbbPersistentBaudCode")
        Me.cbbPersistentBaudCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPersistentBaudCode.FormattingEnabled = True
        Me.cbbPersistentBaudCode.Items.AddRange(New Object() {resources.GetString("cbbPersistentBaudCode.Items"), resources.GetString("cbbPersistentBaudCode.Items1"), resources.GetString("cbbPersistentBaudCode.Items2"), resources.GetString("cbbPersistentBaudCode.Items3"), resources.GetString("cbbPersistentBaudCode.Items4"), resources.GetString("cbbPersistentBaudCode.Items5"), resources.GetString("cbbPersistentBaudCode.Items6"), resources.GetString("cbbPersistentBaudCode.Items7")})
        Me.cbbPersistentBaudCode.Name = "cbbPersistentBaudCode"
        '
        'txtActiveBaudCode
        '
        resources.ApplyResources(Me.txtActiveBaudCode, "txtActiveBaudCode")
        Me.txtActiveBaudCode.Name = "txtActiveBaudCode"
        '
        'txtPendingBaudCode
        '
        resources.ApplyResources(Me.txtPendingBaudCode, "txtPendingBaudCode")
        Me.txtPendingBaudCode.Name = "txtPendingBaudCode"
        '
        'btnDownloadEDS
        '
        resources.ApplyResources(Me.btnDownloadEDS, "btnDownloadEDS")
        Me.btnDownloadEDS.Name = "btnDownloadEDS"
        Me.btnDownloadEDS.UseVisualStyleBackColor = True
        '
        'btnSaveNodeID
        '
        resources.ApplyResources(Me.btnSaveNodeID, "btnSaveNodeID")
        Me.btnSaveNodeID.Name = "btnSaveNodeID"
        Me.btnSaveNodeID.UseVisualStyleBackColor = True
        '
        'lblHint
        '
        resources.ApplyResources(Me.lblHint, "lblHint")
        Me.lblHint.ForeColor = System.Drawing.Color.White
        Me.lblHint.Name = "lblHint"
        '
        'tcFieldbus
        '
        Me.tcFieldbus.ArrowColor = System.Drawing.Color.DimGray
        Me.tcFieldbus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcFieldbus.BaseColor = System.Drawing.Color.LightGray
        Me.tcFieldbus.BorderColor = System.Drawing.Color.White
        Me.tcFieldbus.Controls.Add(Me.tpCAN)
        Me.tcFieldbus.Controls.Add(Me.tpEtherCAT)
        resources.ApplyResources(Me.tcFieldbus, "tcFieldbus")
        Me.tcFieldbus.Name = "tcFieldbus"
        Me.tcFieldbus.SelectedIndex = 0
        '
        'tpCAN
        '
        Me.tpCAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpCAN.Controls.Add(Me.TableLayoutPanel1)
        Me.tpCAN.Controls.Add(Me.tlpRefresh)
        Me.tpCAN.Controls.Add(Me.tlpFieldbus)
        Me.tpCAN.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpCAN, "tpCAN")
        Me.tpCAN.Name = "tpCAN"
        '
        'tpEtherCAT
        '
        resources.ApplyResources(Me.tpEtherCAT, "tpEtherCAT")
        Me.tpEtherCAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpEtherCAT.Controls.Add(Me.btnApply1A03)
        Me.tpEtherCAT.Controls.Add(Me.btnApply1603)
        Me.tpEtherCAT.Controls.Add(Me.btnApply1A02)
        Me.tpEtherCAT.Controls.Add(Me.btnApply1602)
        Me.tpEtherCAT.Controls.Add(Me.btnApply1A01)
        Me.tpEtherCAT.Controls.Add(Me.btnApply1601)
        Me.tpEtherCAT.Controls.Add(Me.btnApply1A00)
        Me.tpEtherCAT.Controls.Add(Me.btnApply1600)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1A03)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1A02)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1603)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1602)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1A01)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1A00)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1601)
        Me.tpEtherCAT.Controls.Add(Me.lbl0x1600)
        Me.tpEtherCAT.Controls.Add(Me.tlpTx1603)
        Me.tpEtherCAT.Controls.Add(Me.tlpTx1602)
        Me.tpEtherCAT.Controls.Add(Me.tlpTx1601)
        Me.tpEtherCAT.Controls.Add(Me.tlpRx1A03)
        Me.tpEtherCAT.Controls.Add(Me.tlpRx1A02)
        Me.tpEtherCAT.Controls.Add(Me.tlpRx1A01)
        Me.tpEtherCAT.Controls.Add(Me.Label11)
        Me.tpEtherCAT.Controls.Add(Me.tlpTx1600)
        Me.tpEtherCAT.Controls.Add(Me.Label10)
        Me.tpEtherCAT.Controls.Add(Me.tlpRx1A00)
        Me.tpEtherCAT.Name = "tpEtherCAT"
        '
        'tlpTx1603
        '
        resources.ApplyResources(Me.tlpTx1603, "tlpTx1603")
        Me.tlpTx1603.Controls.Add(Me.cbbTx_Buf3_Sub3_2, 3, 4)
        Me.tlpTx1603.Controls.Add(Me.cbbTx_Buf3_Sub2_2, 3, 3)
        Me.tlpTx1603.Controls.Add(Me.cbbTx_Buf3_Sub1_2, 3, 2)
        Me.tlpTx1603.Controls.Add(Me.cbbTx_Buf3_Sub0_2, 3, 1)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub3_1, 2, 4)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub3_0, 1, 4)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub2_1, 2, 3)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub2_0, 1, 3)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub1_1, 2, 2)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub1_0, 1, 2)
        Me.tlpTx1603.Controls.Add(Me.Label60, 3, 0)
        Me.tlpTx1603.Controls.Add(Me.Label61, 2, 0)
        Me.tlpTx1603.Controls.Add(Me.Label62, 1, 0)
        Me.tlpTx1603.Controls.Add(Me.Label63, 0, 0)
        Me.tlpTx1603.Controls.Add(Me.Label64, 0, 1)
        Me.tlpTx1603.Controls.Add(Me.Label65, 0, 2)
        Me.tlpTx1603.Controls.Add(Me.Label66, 0, 3)
        Me.tlpTx1603.Controls.Add(Me.Label67, 0, 4)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub0_0, 1, 1)
        Me.tlpTx1603.Controls.Add(Me.txtTx_Buf3_Sub0_1, 2, 1)
        Me.tlpTx1603.Name = "tlpTx1603"
        '
        'cbbTx_Buf3_Sub3_2
        '
        Me.cbbTx_Buf3_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf3_Sub3_2, "cbbTx_Buf3_Sub3_2")
        Me.cbbTx_Buf3_Sub3_2.FormattingEnabled = True
        Me.cbbTx_Buf3_Sub3_2.Name = "cbbTx_Buf3_Sub3_2"
        '
        'cbbTx_Buf3_Sub2_2
        '
        Me.cbbTx_Buf3_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf3_Sub2_2, "cbbTx_Buf3_Sub2_2")
        Me.cbbTx_Buf3_Sub2_2.FormattingEnabled = True
        Me.cbbTx_Buf3_Sub2_2.Name = "cbbTx_Buf3_Sub2_2"
        '
        'cbbTx_Buf3_Sub1_2
        '
        Me.cbbTx_Buf3_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf3_Sub1_2, "cbbTx_Buf3_Sub1_2")
        Me.cbbTx_Buf3_Sub1_2.FormattingEnabled = True
        Me.cbbTx_Buf3_Sub1_2.Name = "cbbTx_Buf3_Sub1_2"
        '
        'cbbTx_Buf3_Sub0_2
        '
        Me.cbbTx_Buf3_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf3_Sub0_2, "cbbTx_Buf3_Sub0_2")
        Me.cbbTx_Buf3_Sub0_2.FormattingEnabled = True
        Me.cbbTx_Buf3_Sub0_2.Name = "cbbTx_Buf3_Sub0_2"
        '
        'txtTx_Buf3_Sub3_1
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub3_1, "txtTx_Buf3_Sub3_1")
        Me.txtTx_Buf3_Sub3_1.Name = "txtTx_Buf3_Sub3_1"
        '
        'txtTx_Buf3_Sub3_0
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub3_0, "txtTx_Buf3_Sub3_0")
        Me.txtTx_Buf3_Sub3_0.Name = "txtTx_Buf3_Sub3_0"
        '
        'txtTx_Buf3_Sub2_1
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub2_1, "txtTx_Buf3_Sub2_1")
        Me.txtTx_Buf3_Sub2_1.Name = "txtTx_Buf3_Sub2_1"
        '
        'txtTx_Buf3_Sub2_0
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub2_0, "txtTx_Buf3_Sub2_0")
        Me.txtTx_Buf3_Sub2_0.Name = "txtTx_Buf3_Sub2_0"
        '
        'txtTx_Buf3_Sub1_1
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub1_1, "txtTx_Buf3_Sub1_1")
        Me.txtTx_Buf3_Sub1_1.Name = "txtTx_Buf3_Sub1_1"
        '
        'txtTx_Buf3_Sub1_0
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub1_0, "txtTx_Buf3_Sub1_0")
        Me.txtTx_Buf3_Sub1_0.Name = "txtTx_Buf3_Sub1_0"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Name = "Label60"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Name = "Label61"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Name = "Label62"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Name = "Label63"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Name = "Label64"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Name = "Label65"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.ForeColor = System.Drawing.Color.White
        Me.Label66.Name = "Label66"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.ForeColor = System.Drawing.Color.White
        Me.Label67.Name = "Label67"
        '
        'txtTx_Buf3_Sub0_0
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub0_0, "txtTx_Buf3_Sub0_0")
        Me.txtTx_Buf3_Sub0_0.Name = "txtTx_Buf3_Sub0_0"
        '
        'txtTx_Buf3_Sub0_1
        '
        resources.ApplyResources(Me.txtTx_Buf3_Sub0_1, "txtTx_Buf3_Sub0_1")
        Me.txtTx_Buf3_Sub0_1.Name = "txtTx_Buf3_Sub0_1"
        '
        'tlpTx1602
        '
        resources.ApplyResources(Me.tlpTx1602, "tlpTx1602")
        Me.tlpTx1602.Controls.Add(Me.cbbTx_Buf2_Sub3_2, 3, 4)
        Me.tlpTx1602.Controls.Add(Me.cbbTx_Buf2_Sub2_2, 3, 3)
        Me.tlpTx1602.Controls.Add(Me.cbbTx_Buf2_Sub1_2, 3, 2)
        Me.tlpTx1602.Controls.Add(Me.cbbTx_Buf2_Sub0_2, 3, 1)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub3_1, 2, 4)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub3_0, 1, 4)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub2_1, 2, 3)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub2_0, 1, 3)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub1_1, 2, 2)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub1_0, 1, 2)
        Me.tlpTx1602.Controls.Add(Me.Label52, 3, 0)
        Me.tlpTx1602.Controls.Add(Me.Label53, 2, 0)
        Me.tlpTx1602.Controls.Add(Me.Label54, 1, 0)
        Me.tlpTx1602.Controls.Add(Me.Label55, 0, 0)
        Me.tlpTx1602.Controls.Add(Me.Label56, 0, 1)
        Me.tlpTx1602.Controls.Add(Me.Label57, 0, 2)
        Me.tlpTx1602.Controls.Add(Me.Label58, 0, 3)
        Me.tlpTx1602.Controls.Add(Me.Label59, 0, 4)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub0_0, 1, 1)
        Me.tlpTx1602.Controls.Add(Me.txtTx_Buf2_Sub0_1, 2, 1)
        Me.tlpTx1602.Name = "tlpTx1602"
        '
        'cbbTx_Buf2_Sub3_2
        '
        Me.cbbTx_Buf2_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf2_Sub3_2, "cbbTx_Buf2_Sub3_2")
        Me.cbbTx_Buf2_Sub3_2.FormattingEnabled = True
        Me.cbbTx_Buf2_Sub3_2.Name = "cbbTx_Buf2_Sub3_2"
        '
        'cbbTx_Buf2_Sub2_2
        '
        Me.cbbTx_Buf2_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf2_Sub2_2, "cbbTx_Buf2_Sub2_2")
        Me.cbbTx_Buf2_Sub2_2.FormattingEnabled = True
        Me.cbbTx_Buf2_Sub2_2.Name = "cbbTx_Buf2_Sub2_2"
        '
        'cbbTx_Buf2_Sub1_2
        '
        Me.cbbTx_Buf2_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf2_Sub1_2, "cbbTx_Buf2_Sub1_2")
        Me.cbbTx_Buf2_Sub1_2.FormattingEnabled = True
        Me.cbbTx_Buf2_Sub1_2.Name = "cbbTx_Buf2_Sub1_2"
        '
        'cbbTx_Buf2_Sub0_2
        '
        Me.cbbTx_Buf2_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf2_Sub0_2, "cbbTx_Buf2_Sub0_2")
        Me.cbbTx_Buf2_Sub0_2.FormattingEnabled = True
        Me.cbbTx_Buf2_Sub0_2.Name = "cbbTx_Buf2_Sub0_2"
        '
        'txtTx_Buf2_Sub3_1
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub3_1, "txtTx_Buf2_Sub3_1")
        Me.txtTx_Buf2_Sub3_1.Name = "txtTx_Buf2_Sub3_1"
        '
        'txtTx_Buf2_Sub3_0
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub3_0, "txtTx_Buf2_Sub3_0")
        Me.txtTx_Buf2_Sub3_0.Name = "txtTx_Buf2_Sub3_0"
        '
        'txtTx_Buf2_Sub2_1
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub2_1, "txtTx_Buf2_Sub2_1")
        Me.txtTx_Buf2_Sub2_1.Name = "txtTx_Buf2_Sub2_1"
        '
        'txtTx_Buf2_Sub2_0
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub2_0, "txtTx_Buf2_Sub2_0")
        Me.txtTx_Buf2_Sub2_0.Name = "txtTx_Buf2_Sub2_0"
        '
        'txtTx_Buf2_Sub1_1
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub1_1, "txtTx_Buf2_Sub1_1")
        Me.txtTx_Buf2_Sub1_1.Name = "txtTx_Buf2_Sub1_1"
        '
        'txtTx_Buf2_Sub1_0
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub1_0, "txtTx_Buf2_Sub1_0")
        Me.txtTx_Buf2_Sub1_0.Name = "txtTx_Buf2_Sub1_0"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Name = "Label52"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Name = "Label53"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Name = "Label54"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Name = "Label55"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Name = "Label56"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Name = "Label57"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Name = "Label58"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Name = "Label59"
        '
        'txtTx_Buf2_Sub0_0
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub0_0, "txtTx_Buf2_Sub0_0")
        Me.txtTx_Buf2_Sub0_0.Name = "txtTx_Buf2_Sub0_0"
        '
        'txtTx_Buf2_Sub0_1
        '
        resources.ApplyResources(Me.txtTx_Buf2_Sub0_1, "txtTx_Buf2_Sub0_1")
        Me.txtTx_Buf2_Sub0_1.Name = "txtTx_Buf2_Sub0_1"
        '
        'tlpTx1601
        '
        resources.ApplyResources(Me.tlpTx1601, "tlpTx1601")
        Me.tlpTx1601.Controls.Add(Me.cbbTx_Buf1_Sub3_2, 3, 4)
        Me.tlpTx1601.Controls.Add(Me.cbbTx_Buf1_Sub2_2, 3, 3)
        Me.tlpTx1601.Controls.Add(Me.cbbTx_Buf1_Sub1_2, 3, 2)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub3_1, 2, 4)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub3_0, 1, 4)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub2_1, 2, 3)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub2_0, 1, 3)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub1_1, 2, 2)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub1_0, 1, 2)
        Me.tlpTx1601.Controls.Add(Me.Label44, 3, 0)
        Me.tlpTx1601.Controls.Add(Me.Label45, 2, 0)
        Me.tlpTx1601.Controls.Add(Me.Label46, 1, 0)
        Me.tlpTx1601.Controls.Add(Me.Label47, 0, 0)
        Me.tlpTx1601.Controls.Add(Me.Label48, 0, 1)
        Me.tlpTx1601.Controls.Add(Me.Label49, 0, 2)
        Me.tlpTx1601.Controls.Add(Me.Label50, 0, 3)
        Me.tlpTx1601.Controls.Add(Me.Label51, 0, 4)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub0_0, 1, 1)
        Me.tlpTx1601.Controls.Add(Me.txtTx_Buf1_Sub0_1, 2, 1)
        Me.tlpTx1601.Controls.Add(Me.cbbTx_Buf1_Sub0_2, 3, 1)
        Me.tlpTx1601.Name = "tlpTx1601"
        '
        'cbbTx_Buf1_Sub3_2
        '
        Me.cbbTx_Buf1_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf1_Sub3_2, "cbbTx_Buf1_Sub3_2")
        Me.cbbTx_Buf1_Sub3_2.FormattingEnabled = True
        Me.cbbTx_Buf1_Sub3_2.Name = "cbbTx_Buf1_Sub3_2"
        '
        'cbbTx_Buf1_Sub2_2
        '
        Me.cbbTx_Buf1_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf1_Sub2_2, "cbbTx_Buf1_Sub2_2")
        Me.cbbTx_Buf1_Sub2_2.FormattingEnabled = True
        Me.cbbTx_Buf1_Sub2_2.Name = "cbbTx_Buf1_Sub2_2"
        '
        'cbbTx_Buf1_Sub1_2
        '
        Me.cbbTx_Buf1_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf1_Sub1_2, "cbbTx_Buf1_Sub1_2")
        Me.cbbTx_Buf1_Sub1_2.FormattingEnabled = True
        Me.cbbTx_Buf1_Sub1_2.Name = "cbbTx_Buf1_Sub1_2"
        '
        'txtTx_Buf1_Sub3_1
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub3_1, "txtTx_Buf1_Sub3_1")
        Me.txtTx_Buf1_Sub3_1.Name = "txtTx_Buf1_Sub3_1"
        '
        'txtTx_Buf1_Sub3_0
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub3_0, "txtTx_Buf1_Sub3_0")
        Me.txtTx_Buf1_Sub3_0.Name = "txtTx_Buf1_Sub3_0"
        '
        'txtTx_Buf1_Sub2_1
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub2_1, "txtTx_Buf1_Sub2_1")
        Me.txtTx_Buf1_Sub2_1.Name = "txtTx_Buf1_Sub2_1"
        '
        'txtTx_Buf1_Sub2_0
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub2_0, "txtTx_Buf1_Sub2_0")
        Me.txtTx_Buf1_Sub2_0.Name = "txtTx_Buf1_Sub2_0"
        '
        'txtTx_Buf1_Sub1_1
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub1_1, "txtTx_Buf1_Sub1_1")
        Me.txtTx_Buf1_Sub1_1.Name = "txtTx_Buf1_Sub1_1"
        '
        'txtTx_Buf1_Sub1_0
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub1_0, "txtTx_Buf1_Sub1_0")
        Me.txtTx_Buf1_Sub1_0.Name = "txtTx_Buf1_Sub1_0"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Name = "Label45"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Name = "Label46"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Name = "Label48"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Name = "Label49"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Name = "Label50"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Name = "Label51"
        '
        'txtTx_Buf1_Sub0_0
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub0_0, "txtTx_Buf1_Sub0_0")
        Me.txtTx_Buf1_Sub0_0.Name = "txtTx_Buf1_Sub0_0"
        '
        'txtTx_Buf1_Sub0_1
        '
        resources.ApplyResources(Me.txtTx_Buf1_Sub0_1, "txtTx_Buf1_Sub0_1")
        Me.txtTx_Buf1_Sub0_1.Name = "txtTx_Buf1_Sub0_1"
        '
        'cbbTx_Buf1_Sub0_2
        '
        Me.cbbTx_Buf1_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf1_Sub0_2, "cbbTx_Buf1_Sub0_2")
        Me.cbbTx_Buf1_Sub0_2.FormattingEnabled = True
        Me.cbbTx_Buf1_Sub0_2.Name = "cbbTx_Buf1_Sub0_2"
        '
        'tlpRx1A03
        '
        resources.ApplyResources(Me.tlpRx1A03, "tlpRx1A03")
        Me.tlpRx1A03.Controls.Add(Me.cbbRx_Buf3_Sub3_2, 3, 4)
        Me.tlpRx1A03.Controls.Add(Me.cbbRx_Buf3_Sub2_2, 3, 3)
        Me.tlpRx1A03.Controls.Add(Me.cbbRx_Buf3_Sub1_2, 3, 2)
        Me.tlpRx1A03.Controls.Add(Me.cbbRx_Buf3_Sub0_2, 3, 1)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub3_1, 2, 4)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub3_0, 1, 4)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub2_1, 2, 3)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub2_0, 1, 3)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub1_1, 2, 2)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub1_0, 1, 2)
        Me.tlpRx1A03.Controls.Add(Me.Label36, 3, 0)
        Me.tlpRx1A03.Controls.Add(Me.Label37, 2, 0)
        Me.tlpRx1A03.Controls.Add(Me.Label38, 1, 0)
        Me.tlpRx1A03.Controls.Add(Me.Label39, 0, 0)
        Me.tlpRx1A03.Controls.Add(Me.Label40, 0, 1)
        Me.tlpRx1A03.Controls.Add(Me.Label41, 0, 2)
        Me.tlpRx1A03.Controls.Add(Me.Label42, 0, 3)
        Me.tlpRx1A03.Controls.Add(Me.Label43, 0, 4)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub0_0, 1, 1)
        Me.tlpRx1A03.Controls.Add(Me.txtRx_Buf3_Sub0_1, 2, 1)
        Me.tlpRx1A03.Name = "tlpRx1A03"
        '
        'cbbRx_Buf3_Sub3_2
        '
        Me.cbbRx_Buf3_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf3_Sub3_2, "cbbRx_Buf3_Sub3_2")
        Me.cbbRx_Buf3_Sub3_2.FormattingEnabled = True
        Me.cbbRx_Buf3_Sub3_2.Name = "cbbRx_Buf3_Sub3_2"
        '
        'cbbRx_Buf3_Sub2_2
        '
        Me.cbbRx_Buf3_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf3_Sub2_2, "cbbRx_Buf3_Sub2_2")
        Me.cbbRx_Buf3_Sub2_2.FormattingEnabled = True
        Me.cbbRx_Buf3_Sub2_2.Name = "cbbRx_Buf3_Sub2_2"
        '
        'cbbRx_Buf3_Sub1_2
        '
        Me.cbbRx_Buf3_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf3_Sub1_2, "cbbRx_Buf3_Sub1_2")
        Me.cbbRx_Buf3_Sub1_2.FormattingEnabled = True
        Me.cbbRx_Buf3_Sub1_2.Name = "cbbRx_Buf3_Sub1_2"
        '
        'cbbRx_Buf3_Sub0_2
        '
        Me.cbbRx_Buf3_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf3_Sub0_2, "cbbRx_Buf3_Sub0_2")
        Me.cbbRx_Buf3_Sub0_2.FormattingEnabled = True
        Me.cbbRx_Buf3_Sub0_2.Name = "cbbRx_Buf3_Sub0_2"
        '
        'txtRx_Buf3_Sub3_1
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub3_1, "txtRx_Buf3_Sub3_1")
        Me.txtRx_Buf3_Sub3_1.Name = "txtRx_Buf3_Sub3_1"
        '
        'txtRx_Buf3_Sub3_0
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub3_0, "txtRx_Buf3_Sub3_0")
        Me.txtRx_Buf3_Sub3_0.Name = "txtRx_Buf3_Sub3_0"
        '
        'txtRx_Buf3_Sub2_1
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub2_1, "txtRx_Buf3_Sub2_1")
        Me.txtRx_Buf3_Sub2_1.Name = "txtRx_Buf3_Sub2_1"
        '
        'txtRx_Buf3_Sub2_0
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub2_0, "txtRx_Buf3_Sub2_0")
        Me.txtRx_Buf3_Sub2_0.Name = "txtRx_Buf3_Sub2_0"
        '
        'txtRx_Buf3_Sub1_1
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub1_1, "txtRx_Buf3_Sub1_1")
        Me.txtRx_Buf3_Sub1_1.Name = "txtRx_Buf3_Sub1_1"
        '
        'txtRx_Buf3_Sub1_0
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub1_0, "txtRx_Buf3_Sub1_0")
        Me.txtRx_Buf3_Sub1_0.Name = "txtRx_Buf3_Sub1_0"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Name = "Label36"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Name = "Label38"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Name = "Label39"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Name = "Label43"
        '
        'txtRx_Buf3_Sub0_0
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub0_0, "txtRx_Buf3_Sub0_0")
        Me.txtRx_Buf3_Sub0_0.Name = "txtRx_Buf3_Sub0_0"
        '
        'txtRx_Buf3_Sub0_1
        '
        resources.ApplyResources(Me.txtRx_Buf3_Sub0_1, "txtRx_Buf3_Sub0_1")
        Me.txtRx_Buf3_Sub0_1.Name = "txtRx_Buf3_Sub0_1"
        '
        'tlpRx1A02
        '
        resources.ApplyResources(Me.tlpRx1A02, "tlpRx1A02")
        Me.tlpRx1A02.Controls.Add(Me.cbbRx_Buf2_Sub3_2, 3, 4)
        Me.tlpRx1A02.Controls.Add(Me.cbbRx_Buf2_Sub2_2, 3, 3)
        Me.tlpRx1A02.Controls.Add(Me.cbbRx_Buf2_Sub1_2, 3, 2)
        Me.tlpRx1A02.Controls.Add(Me.cbbRx_Buf2_Sub0_2, 3, 1)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub3_1, 2, 4)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub3_0, 1, 4)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub2_1, 2, 3)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub2_0, 1, 3)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub1_1, 2, 2)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub1_0, 1, 2)
        Me.tlpRx1A02.Controls.Add(Me.Label28, 3, 0)
        Me.tlpRx1A02.Controls.Add(Me.Label29, 2, 0)
        Me.tlpRx1A02.Controls.Add(Me.Label30, 1, 0)
        Me.tlpRx1A02.Controls.Add(Me.Label31, 0, 0)
        Me.tlpRx1A02.Controls.Add(Me.Label32, 0, 1)
        Me.tlpRx1A02.Controls.Add(Me.Label33, 0, 2)
        Me.tlpRx1A02.Controls.Add(Me.Label34, 0, 3)
        Me.tlpRx1A02.Controls.Add(Me.Label35, 0, 4)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub0_0, 1, 1)
        Me.tlpRx1A02.Controls.Add(Me.txtRx_Buf2_Sub0_1, 2, 1)
        Me.tlpRx1A02.Name = "tlpRx1A02"
        '
        'cbbRx_Buf2_Sub3_2
        '
        Me.cbbRx_Buf2_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf2_Sub3_2, "cbbRx_Buf2_Sub3_2")
        Me.cbbRx_Buf2_Sub3_2.FormattingEnabled = True
        Me.cbbRx_Buf2_Sub3_2.Name = "cbbRx_Buf2_Sub3_2"
        '
        'cbbRx_Buf2_Sub2_2
        '
        Me.cbbRx_Buf2_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf2_Sub2_2, "cbbRx_Buf2_Sub2_2")
        Me.cbbRx_Buf2_Sub2_2.FormattingEnabled = True
        Me.cbbRx_Buf2_Sub2_2.Name = "cbbRx_Buf2_Sub2_2"
        '
        'cbbRx_Buf2_Sub1_2
        '
        Me.cbbRx_Buf2_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf2_Sub1_2, "cbbRx_Buf2_Sub1_2")
        Me.cbbRx_Buf2_Sub1_2.FormattingEnabled = True
        Me.cbbRx_Buf2_Sub1_2.Name = "cbbRx_Buf2_Sub1_2"
        '
        'cbbRx_Buf2_Sub0_2
        '
        Me.cbbRx_Buf2_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf2_Sub0_2, "cbbRx_Buf2_Sub0_2")
        Me.cbbRx_Buf2_Sub0_2.FormattingEnabled = True
        Me.cbbRx_Buf2_Sub0_2.Name = "cbbRx_Buf2_Sub0_2"
        '
        'txtRx_Buf2_Sub3_1
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub3_1, "txtRx_Buf2_Sub3_1")
        Me.txtRx_Buf2_Sub3_1.Name = "txtRx_Buf2_Sub3_1"
        '
        'txtRx_Buf2_Sub3_0
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub3_0, "txtRx_Buf2_Sub3_0")
        Me.txtRx_Buf2_Sub3_0.Name = "txtRx_Buf2_Sub3_0"
        '
        'txtRx_Buf2_Sub2_1
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub2_1, "txtRx_Buf2_Sub2_1")
        Me.txtRx_Buf2_Sub2_1.Name = "txtRx_Buf2_Sub2_1"
        '
        'txtRx_Buf2_Sub2_0
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub2_0, "txtRx_Buf2_Sub2_0")
        Me.txtRx_Buf2_Sub2_0.Name = "txtRx_Buf2_Sub2_0"
        '
        'txtRx_Buf2_Sub1_1
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub1_1, "txtRx_Buf2_Sub1_1")
        Me.txtRx_Buf2_Sub1_1.Name = "txtRx_Buf2_Sub1_1"
        '
        'txtRx_Buf2_Sub1_0
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub1_0, "txtRx_Buf2_Sub1_0")
        Me.txtRx_Buf2_Sub1_0.Name = "txtRx_Buf2_Sub1_0"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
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
        'txtRx_Buf2_Sub0_0
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub0_0, "txtRx_Buf2_Sub0_0")
        Me.txtRx_Buf2_Sub0_0.Name = "txtRx_Buf2_Sub0_0"
        '
        'txtRx_Buf2_Sub0_1
        '
        resources.ApplyResources(Me.txtRx_Buf2_Sub0_1, "txtRx_Buf2_Sub0_1")
        Me.txtRx_Buf2_Sub0_1.Name = "txtRx_Buf2_Sub0_1"
        '
        'tlpRx1A01
        '
        resources.ApplyResources(Me.tlpRx1A01, "tlpRx1A01")
        Me.tlpRx1A01.Controls.Add(Me.cbbRx_Buf1_Sub3_2, 3, 4)
        Me.tlpRx1A01.Controls.Add(Me.cbbRx_Buf1_Sub2_2, 3, 3)
        Me.tlpRx1A01.Controls.Add(Me.cbbRx_Buf1_Sub1_2, 3, 2)
        Me.tlpRx1A01.Controls.Add(Me.cbbRx_Buf1_Sub0_2, 3, 1)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub3_1, 2, 4)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub3_0, 1, 4)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub2_1, 2, 3)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub2_0, 1, 3)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub1_1, 2, 2)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub1_0, 1, 2)
        Me.tlpRx1A01.Controls.Add(Me.Label20, 3, 0)
        Me.tlpRx1A01.Controls.Add(Me.Label21, 2, 0)
        Me.tlpRx1A01.Controls.Add(Me.Label22, 1, 0)
        Me.tlpRx1A01.Controls.Add(Me.Label23, 0, 0)
        Me.tlpRx1A01.Controls.Add(Me.Label24, 0, 1)
        Me.tlpRx1A01.Controls.Add(Me.Label25, 0, 2)
        Me.tlpRx1A01.Controls.Add(Me.Label26, 0, 3)
        Me.tlpRx1A01.Controls.Add(Me.Label27, 0, 4)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub0_0, 1, 1)
        Me.tlpRx1A01.Controls.Add(Me.txtRx_Buf1_Sub0_1, 2, 1)
        Me.tlpRx1A01.Name = "tlpRx1A01"
        '
        'cbbRx_Buf1_Sub3_2
        '
        Me.cbbRx_Buf1_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf1_Sub3_2, "cbbRx_Buf1_Sub3_2")
        Me.cbbRx_Buf1_Sub3_2.FormattingEnabled = True
        Me.cbbRx_Buf1_Sub3_2.Name = "cbbRx_Buf1_Sub3_2"
        '
        'cbbRx_Buf1_Sub2_2
        '
        Me.cbbRx_Buf1_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf1_Sub2_2, "cbbRx_Buf1_Sub2_2")
        Me.cbbRx_Buf1_Sub2_2.FormattingEnabled = True
        Me.cbbRx_Buf1_Sub2_2.Name = "cbbRx_Buf1_Sub2_2"
        '
        'cbbRx_Buf1_Sub1_2
        '
        Me.cbbRx_Buf1_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf1_Sub1_2, "cbbRx_Buf1_Sub1_2")
        Me.cbbRx_Buf1_Sub1_2.FormattingEnabled = True
        Me.cbbRx_Buf1_Sub1_2.Name = "cbbRx_Buf1_Sub1_2"
        '
        'cbbRx_Buf1_Sub0_2
        '
        Me.cbbRx_Buf1_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf1_Sub0_2, "cbbRx_Buf1_Sub0_2")
        Me.cbbRx_Buf1_Sub0_2.FormattingEnabled = True
        Me.cbbRx_Buf1_Sub0_2.Name = "cbbRx_Buf1_Sub0_2"
        '
        'txtRx_Buf1_Sub3_1
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub3_1, "txtRx_Buf1_Sub3_1")
        Me.txtRx_Buf1_Sub3_1.Name = "txtRx_Buf1_Sub3_1"
        '
        'txtRx_Buf1_Sub3_0
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub3_0, "txtRx_Buf1_Sub3_0")
        Me.txtRx_Buf1_Sub3_0.Name = "txtRx_Buf1_Sub3_0"
        '
        'txtRx_Buf1_Sub2_1
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub2_1, "txtRx_Buf1_Sub2_1")
        Me.txtRx_Buf1_Sub2_1.Name = "txtRx_Buf1_Sub2_1"
        '
        'txtRx_Buf1_Sub2_0
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub2_0, "txtRx_Buf1_Sub2_0")
        Me.txtRx_Buf1_Sub2_0.Name = "txtRx_Buf1_Sub2_0"
        '
        'txtRx_Buf1_Sub1_1
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub1_1, "txtRx_Buf1_Sub1_1")
        Me.txtRx_Buf1_Sub1_1.Name = "txtRx_Buf1_Sub1_1"
        '
        'txtRx_Buf1_Sub1_0
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub1_0, "txtRx_Buf1_Sub1_0")
        Me.txtRx_Buf1_Sub1_0.Name = "txtRx_Buf1_Sub1_0"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        '
        'txtRx_Buf1_Sub0_0
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub0_0, "txtRx_Buf1_Sub0_0")
        Me.txtRx_Buf1_Sub0_0.Name = "txtRx_Buf1_Sub0_0"
        '
        'txtRx_Buf1_Sub0_1
        '
        resources.ApplyResources(Me.txtRx_Buf1_Sub0_1, "txtRx_Buf1_Sub0_1")
        Me.txtRx_Buf1_Sub0_1.Name = "txtRx_Buf1_Sub0_1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'tlpTx1600
        '
        resources.ApplyResources(Me.tlpTx1600, "tlpTx1600")
        Me.tlpTx1600.Controls.Add(Me.cbbTx_Buf0_Sub3_2, 3, 4)
        Me.tlpTx1600.Controls.Add(Me.cbbTx_Buf0_Sub2_2, 3, 3)
        Me.tlpTx1600.Controls.Add(Me.cbbTx_Buf0_Sub1_2, 3, 2)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub3_1, 2, 4)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub3_0, 1, 4)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub2_1, 2, 3)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub2_0, 1, 3)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub1_1, 2, 2)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub1_0, 1, 2)
        Me.tlpTx1600.Controls.Add(Me.Label12, 3, 0)
        Me.tlpTx1600.Controls.Add(Me.Label13, 2, 0)
        Me.tlpTx1600.Controls.Add(Me.Label14, 1, 0)
        Me.tlpTx1600.Controls.Add(Me.Label15, 0, 0)
        Me.tlpTx1600.Controls.Add(Me.Label16, 0, 1)
        Me.tlpTx1600.Controls.Add(Me.Label17, 0, 2)
        Me.tlpTx1600.Controls.Add(Me.Label18, 0, 3)
        Me.tlpTx1600.Controls.Add(Me.Label19, 0, 4)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub0_0, 1, 1)
        Me.tlpTx1600.Controls.Add(Me.txtTx_Buf0_Sub0_1, 2, 1)
        Me.tlpTx1600.Controls.Add(Me.cbbTx_Buf0_Sub0_2, 3, 1)
        Me.tlpTx1600.Name = "tlpTx1600"
        '
        'cbbTx_Buf0_Sub3_2
        '
        Me.cbbTx_Buf0_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf0_Sub3_2, "cbbTx_Buf0_Sub3_2")
        Me.cbbTx_Buf0_Sub3_2.FormattingEnabled = True
        Me.cbbTx_Buf0_Sub3_2.Name = "cbbTx_Buf0_Sub3_2"
        '
        'cbbTx_Buf0_Sub2_2
        '
        Me.cbbTx_Buf0_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf0_Sub2_2, "cbbTx_Buf0_Sub2_2")
        Me.cbbTx_Buf0_Sub2_2.FormattingEnabled = True
        Me.cbbTx_Buf0_Sub2_2.Name = "cbbTx_Buf0_Sub2_2"
        '
        'cbbTx_Buf0_Sub1_2
        '
        Me.cbbTx_Buf0_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf0_Sub1_2, "cbbTx_Buf0_Sub1_2")
        Me.cbbTx_Buf0_Sub1_2.FormattingEnabled = True
        Me.cbbTx_Buf0_Sub1_2.Name = "cbbTx_Buf0_Sub1_2"
        '
        'txtTx_Buf0_Sub3_1
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub3_1, "txtTx_Buf0_Sub3_1")
        Me.txtTx_Buf0_Sub3_1.Name = "txtTx_Buf0_Sub3_1"
        '
        'txtTx_Buf0_Sub3_0
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub3_0, "txtTx_Buf0_Sub3_0")
        Me.txtTx_Buf0_Sub3_0.Name = "txtTx_Buf0_Sub3_0"
        '
        'txtTx_Buf0_Sub2_1
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub2_1, "txtTx_Buf0_Sub2_1")
        Me.txtTx_Buf0_Sub2_1.Name = "txtTx_Buf0_Sub2_1"
        '
        'txtTx_Buf0_Sub2_0
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub2_0, "txtTx_Buf0_Sub2_0")
        Me.txtTx_Buf0_Sub2_0.Name = "txtTx_Buf0_Sub2_0"
        '
        'txtTx_Buf0_Sub1_1
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub1_1, "txtTx_Buf0_Sub1_1")
        Me.txtTx_Buf0_Sub1_1.Name = "txtTx_Buf0_Sub1_1"
        '
        'txtTx_Buf0_Sub1_0
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub1_0, "txtTx_Buf0_Sub1_0")
        Me.txtTx_Buf0_Sub1_0.Name = "txtTx_Buf0_Sub1_0"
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
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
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
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'txtTx_Buf0_Sub0_0
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub0_0, "txtTx_Buf0_Sub0_0")
        Me.txtTx_Buf0_Sub0_0.Name = "txtTx_Buf0_Sub0_0"
        '
        'txtTx_Buf0_Sub0_1
        '
        resources.ApplyResources(Me.txtTx_Buf0_Sub0_1, "txtTx_Buf0_Sub0_1")
        Me.txtTx_Buf0_Sub0_1.Name = "txtTx_Buf0_Sub0_1"
        '
        'cbbTx_Buf0_Sub0_2
        '
        Me.cbbTx_Buf0_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbTx_Buf0_Sub0_2, "cbbTx_Buf0_Sub0_2")
        Me.cbbTx_Buf0_Sub0_2.FormattingEnabled = True
        Me.cbbTx_Buf0_Sub0_2.Name = "cbbTx_Buf0_Sub0_2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'tlpRx1A00
        '
        resources.ApplyResources(Me.tlpRx1A00, "tlpRx1A00")
        Me.tlpRx1A00.Controls.Add(Me.cbbRx_Buf0_Sub3_2, 3, 4)
        Me.tlpRx1A00.Controls.Add(Me.cbbRx_Buf0_Sub1_2, 3, 2)
        Me.tlpRx1A00.Controls.Add(Me.cbbRx_Buf0_Sub0_2, 3, 1)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub3_1, 2, 4)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub3_0, 1, 4)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub2_1, 2, 3)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub2_0, 1, 3)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub1_1, 2, 2)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub1_0, 1, 2)
        Me.tlpRx1A00.Controls.Add(Me.Label9, 3, 0)
        Me.tlpRx1A00.Controls.Add(Me.Label8, 2, 0)
        Me.tlpRx1A00.Controls.Add(Me.Label7, 1, 0)
        Me.tlpRx1A00.Controls.Add(Me.Label2, 0, 0)
        Me.tlpRx1A00.Controls.Add(Me.Label3, 0, 1)
        Me.tlpRx1A00.Controls.Add(Me.Label4, 0, 2)
        Me.tlpRx1A00.Controls.Add(Me.Label5, 0, 3)
        Me.tlpRx1A00.Controls.Add(Me.Label6, 0, 4)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub0_0, 1, 1)
        Me.tlpRx1A00.Controls.Add(Me.txtRx_Buf0_Sub0_1, 2, 1)
        Me.tlpRx1A00.Controls.Add(Me.cbbRx_Buf0_Sub2_2, 3, 3)
        Me.tlpRx1A00.Name = "tlpRx1A00"
        '
        'cbbRx_Buf0_Sub3_2
        '
        Me.cbbRx_Buf0_Sub3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf0_Sub3_2, "cbbRx_Buf0_Sub3_2")
        Me.cbbRx_Buf0_Sub3_2.FormattingEnabled = True
        Me.cbbRx_Buf0_Sub3_2.Name = "cbbRx_Buf0_Sub3_2"
        '
        'cbbRx_Buf0_Sub1_2
        '
        Me.cbbRx_Buf0_Sub1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf0_Sub1_2, "cbbRx_Buf0_Sub1_2")
        Me.cbbRx_Buf0_Sub1_2.FormattingEnabled = True
        Me.cbbRx_Buf0_Sub1_2.Name = "cbbRx_Buf0_Sub1_2"
        '
        'cbbRx_Buf0_Sub0_2
        '
        Me.cbbRx_Buf0_Sub0_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf0_Sub0_2, "cbbRx_Buf0_Sub0_2")
        Me.cbbRx_Buf0_Sub0_2.FormattingEnabled = True
        Me.cbbRx_Buf0_Sub0_2.Name = "cbbRx_Buf0_Sub0_2"
        '
        'txtRx_Buf0_Sub3_1
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub3_1, "txtRx_Buf0_Sub3_1")
        Me.txtRx_Buf0_Sub3_1.Name = "txtRx_Buf0_Sub3_1"
        '
        'txtRx_Buf0_Sub3_0
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub3_0, "txtRx_Buf0_Sub3_0")
        Me.txtRx_Buf0_Sub3_0.Name = "txtRx_Buf0_Sub3_0"
        '
        'txtRx_Buf0_Sub2_1
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub2_1, "txtRx_Buf0_Sub2_1")
        Me.txtRx_Buf0_Sub2_1.Name = "txtRx_Buf0_Sub2_1"
        '
        'txtRx_Buf0_Sub2_0
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub2_0, "txtRx_Buf0_Sub2_0")
        Me.txtRx_Buf0_Sub2_0.Name = "txtRx_Buf0_Sub2_0"
        '
        'txtRx_Buf0_Sub1_1
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub1_1, "txtRx_Buf0_Sub1_1")
        Me.txtRx_Buf0_Sub1_1.Name = "txtRx_Buf0_Sub1_1"
        '
        'txtRx_Buf0_Sub1_0
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub1_0, "txtRx_Buf0_Sub1_0")
        Me.txtRx_Buf0_Sub1_0.Name = "txtRx_Buf0_Sub1_0"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'txtRx_Buf0_Sub0_0
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub0_0, "txtRx_Buf0_Sub0_0")
        Me.txtRx_Buf0_Sub0_0.Name = "txtRx_Buf0_Sub0_0"
        '
        'txtRx_Buf0_Sub0_1
        '
        resources.ApplyResources(Me.txtRx_Buf0_Sub0_1, "txtRx_Buf0_Sub0_1")
        Me.txtRx_Buf0_Sub0_1.Name = "txtRx_Buf0_Sub0_1"
        '
        'cbbRx_Buf0_Sub2_2
        '
        Me.cbbRx_Buf0_Sub2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbbRx_Buf0_Sub2_2, "cbbRx_Buf0_Sub2_2")
        Me.cbbRx_Buf0_Sub2_2.FormattingEnabled = True
        Me.cbbRx_Buf0_Sub2_2.Name = "cbbRx_Buf0_Sub2_2"
        '
        'lbl0x1600
        '
        resources.ApplyResources(Me.lbl0x1600, "lbl0x1600")
        Me.lbl0x1600.ForeColor = System.Drawing.Color.White
        Me.lbl0x1600.Name = "lbl0x1600"
        '
        'lbl0x1601
        '
        resources.ApplyResources(Me.lbl0x1601, "lbl0x1601")
        Me.lbl0x1601.ForeColor = System.Drawing.Color.White
        Me.lbl0x1601.Name = "lbl0x1601"
        '
        'lbl0x1A00
        '
        resources.ApplyResources(Me.lbl0x1A00, "lbl0x1A00")
        Me.lbl0x1A00.ForeColor = System.Drawing.Color.White
        Me.lbl0x1A00.Name = "lbl0x1A00"
        '
        'lbl0x1A01
        '
        resources.ApplyResources(Me.lbl0x1A01, "lbl0x1A01")
        Me.lbl0x1A01.ForeColor = System.Drawing.Color.White
        Me.lbl0x1A01.Name = "lbl0x1A01"
        '
        'lbl0x1602
        '
        resources.ApplyResources(Me.lbl0x1602, "lbl0x1602")
        Me.lbl0x1602.ForeColor = System.Drawing.Color.White
        Me.lbl0x1602.Name = "lbl0x1602"
        '
        'lbl0x1603
        '
        resources.ApplyResources(Me.lbl0x1603, "lbl0x1603")
        Me.lbl0x1603.ForeColor = System.Drawing.Color.White
        Me.lbl0x1603.Name = "lbl0x1603"
        '
        'lbl0x1A02
        '
        resources.ApplyResources(Me.lbl0x1A02, "lbl0x1A02")
        Me.lbl0x1A02.ForeColor = System.Drawing.Color.White
        Me.lbl0x1A02.Name = "lbl0x1A02"
        '
        'lbl0x1A03
        '
        resources.ApplyResources(Me.lbl0x1A03, "lbl0x1A03")
        Me.lbl0x1A03.ForeColor = System.Drawing.Color.White
        Me.lbl0x1A03.Name = "lbl0x1A03"
        '
        'btnApply1600
        '
        resources.ApplyResources(Me.btnApply1600, "btnApply1600")
        Me.btnApply1600.Name = "btnApply1600"
        Me.btnApply1600.UseVisualStyleBackColor = True
        '
        'btnApply1A00
        '
        resources.ApplyResources(Me.btnApply1A00, "btnApply1A00")
        Me.btnApply1A00.Name = "btnApply1A00"
        Me.btnApply1A00.UseVisualStyleBackColor = True
        '
        'btnApply1601
        '
        resources.ApplyResources(Me.btnApply1601, "btnApply1601")
        Me.btnApply1601.Name = "btnApply1601"
        Me.btnApply1601.UseVisualStyleBackColor = True
        '
        'btnApply1A01
        '
        resources.ApplyResources(Me.btnApply1A01, "btnApply1A01")
        Me.btnApply1A01.Name = "btnApply1A01"
        Me.btnApply1A01.UseVisualStyleBackColor = True
        '
        'btnApply1602
        '
        resources.ApplyResources(Me.btnApply1602, "btnApply1602")
        Me.btnApply1602.Name = "btnApply1602"
        Me.btnApply1602.UseVisualStyleBackColor = True
        '
        'btnApply1A02
        '
        resources.ApplyResources(Me.btnApply1A02, "btnApply1A02")
        Me.btnApply1A02.Name = "btnApply1A02"
        Me.btnApply1A02.UseVisualStyleBackColor = True
        '
        'btnApply1603
        '
        resources.ApplyResources(Me.btnApply1603, "btnApply1603")
        Me.btnApply1603.Name = "btnApply1603"
        Me.btnApply1603.UseVisualStyleBackColor = True
        '
        'btnApply1A03
        '
        resources.ApplyResources(Me.btnApply1A03, "btnApply1A03")
        Me.btnApply1A03.Name = "btnApply1A03"
        Me.btnApply1A03.UseVisualStyleBackColor = True
        '
        'SettingFieldbus
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.tcFieldbus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingFieldbus"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpRefresh.ResumeLayout(False)
        Me.tlpRefresh.PerformLayout()
        Me.tlpFieldbus.ResumeLayout(False)
        Me.tlpFieldbus.PerformLayout()
        Me.tcFieldbus.ResumeLayout(False)
        Me.tpCAN.ResumeLayout(False)
        Me.tpEtherCAT.ResumeLayout(False)
        Me.tpEtherCAT.PerformLayout()
        Me.tlpTx1603.ResumeLayout(False)
        Me.tlpTx1603.PerformLayout()
        Me.tlpTx1602.ResumeLayout(False)
        Me.tlpTx1602.PerformLayout()
        Me.tlpTx1601.ResumeLayout(False)
        Me.tlpTx1601.PerformLayout()
        Me.tlpRx1A03.ResumeLayout(False)
        Me.tlpRx1A03.PerformLayout()
        Me.tlpRx1A02.ResumeLayout(False)
        Me.tlpRx1A02.PerformLayout()
        Me.tlpRx1A01.ResumeLayout(False)
        Me.tlpRx1A01.PerformLayout()
        Me.tlpTx1600.ResumeLayout(False)
        Me.tlpTx1600.PerformLayout()
        Me.tlpRx1A00.ResumeLayout(False)
        Me.tlpRx1A00.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
