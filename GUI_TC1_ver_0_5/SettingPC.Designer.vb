<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingPC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingPC))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1st = New System.Windows.Forms.Label()
        Me.txtModulo_1 = New System.Windows.Forms.TextBox()
        Me.txtOffset_2 = New System.Windows.Forms.TextBox()
        Me.txtOffset_1 = New System.Windows.Forms.TextBox()
        Me.cbbCompareMode_2 = New System.Windows.Forms.ComboBox()
        Me.cbbCompareMode_1 = New System.Windows.Forms.ComboBox()
        Me.lblCompareMode = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCompLvlLow = New System.Windows.Forms.Label()
        Me.lblCompLvlHigh = New System.Windows.Forms.Label()
        Me.lblPulseTime = New System.Windows.Forms.Label()
        Me.lblModulo = New System.Windows.Forms.Label()
        Me.cbbCompareMode = New System.Windows.Forms.ComboBox()
        Me.txtOffset = New System.Windows.Forms.TextBox()
        Me.txtModulo = New System.Windows.Forms.TextBox()
        Me.txtPulseTime = New System.Windows.Forms.TextBox()
        Me.txtCompLvlLow = New System.Windows.Forms.TextBox()
        Me.txtCompLvlHigh = New System.Windows.Forms.TextBox()
        Me.txtModulo_2 = New System.Windows.Forms.TextBox()
        Me.txtPulseTime_1 = New System.Windows.Forms.TextBox()
        Me.txtPulseTime_2 = New System.Windows.Forms.TextBox()
        Me.txtCompLvlLow_1 = New System.Windows.Forms.TextBox()
        Me.txtCompLvlLow_2 = New System.Windows.Forms.TextBox()
        Me.txtCompLvlHigh_1 = New System.Windows.Forms.TextBox()
        Me.txtCompLvlHigh_2 = New System.Windows.Forms.TextBox()
        Me.lbl2nd = New System.Windows.Forms.Label()
        Me.lbl3rd = New System.Windows.Forms.Label()
        Me.PicBoxComparator = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PicBoxComparator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1st, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtModulo_1, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtOffset_2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtOffset_1, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbCompareMode_2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbCompareMode_1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCompareMode, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCompLvlLow, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCompLvlHigh, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPulseTime, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblModulo, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbCompareMode, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtOffset, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtModulo, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPulseTime, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCompLvlLow, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCompLvlHigh, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtModulo_2, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPulseTime_1, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPulseTime_2, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCompLvlLow_1, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCompLvlLow_2, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCompLvlHigh_1, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCompLvlHigh_2, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl2nd, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl3rd, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lbl1st
        '
        resources.ApplyResources(Me.lbl1st, "lbl1st")
        Me.lbl1st.ForeColor = System.Drawing.Color.White
        Me.lbl1st.Name = "lbl1st"
        '
        'txtModulo_1
        '
        resources.ApplyResources(Me.txtModulo_1, "txtModulo_1")
        Me.txtModulo_1.Name = "txtModulo_1"
        '
        'txtOffset_2
        '
        resources.ApplyResources(Me.txtOffset_2, "txtOffset_2")
        Me.txtOffset_2.Name = "txtOffset_2"
        '
        'txtOffset_1
        '
        resources.ApplyResources(Me.txtOffset_1, "txtOffset_1")
        Me.txtOffset_1.Name = "txtOffset_1"
        '
        'cbbCompareMode_2
        '
        resources.ApplyResources(Me.cbbCompareMode_2, "cbbCompareMode_2")
        Me.cbbCompareMode_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCompareMode_2.FormattingEnabled = True
        Me.cbbCompareMode_2.Items.AddRange(New Object() {resources.GetString("cbbCompareMode_2.Items"), resources.GetString("cbbCompareMode_2.Items1"), resources.GetString("cbbCompareMode_2.Items2")})
        Me.cbbCompareMode_2.Name = "cbbCompareMode_2"
        '
        'cbbCompareMode_1
        '
        resources.ApplyResources(Me.cbbCompareMode_1, "cbbCompareMode_1")
        Me.cbbCompareMode_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCompareMode_1.FormattingEnabled = True
        Me.cbbCompareMode_1.Items.AddRange(New Object() {resources.GetString("cbbCompareMode_1.Items"), resources.GetString("cbbCompareMode_1.Items1"), resources.GetString("cbbCompareMode_1.Items2")})
        Me.cbbCompareMode_1.Name = "cbbCompareMode_1"
        '
        'lblCompareMode
        '
        resources.ApplyResources(Me.lblCompareMode, "lblCompareMode")
        Me.lblCompareMode.ForeColor = System.Drawing.Color.White
        Me.lblCompareMode.Name = "lblCompareMode"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'lblCompLvlLow
        '
        resources.ApplyResources(Me.lblCompLvlLow, "lblCompLvlLow")
        Me.lblCompLvlLow.ForeColor = System.Drawing.Color.White
        Me.lblCompLvlLow.Name = "lblCompLvlLow"
        '
        'lblCompLvlHigh
        '
        resources.ApplyResources(Me.lblCompLvlHigh, "lblCompLvlHigh")
        Me.lblCompLvlHigh.ForeColor = System.Drawing.Color.White
        Me.lblCompLvlHigh.Name = "lblCompLvlHigh"
        '
        'lblPulseTime
        '
        resources.ApplyResources(Me.lblPulseTime, "lblPulseTime")
        Me.lblPulseTime.ForeColor = System.Drawing.Color.White
        Me.lblPulseTime.Name = "lblPulseTime"
        '
        'lblModulo
        '
        resources.ApplyResources(Me.lblModulo, "lblModulo")
        Me.lblModulo.ForeColor = System.Drawing.Color.White
        Me.lblModulo.Name = "lblModulo"
        '
        'cbbCompareMode
        '
        resources.ApplyResources(Me.cbbCompareMode, "cbbCompareMode")
        Me.cbbCompareMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCompareMode.FormattingEnabled = True
        Me.cbbCompareMode.Items.AddRange(New Object() {resources.GetString("cbbCompareMode.Items"), resources.GetString("cbbCompareMode.Items1"), resources.GetString("cbbCompareMode.Items2")})
        Me.cbbCompareMode.Name = "cbbCompareMode"
        '
        'txtOffset
        '
        resources.ApplyResources(Me.txtOffset, "txtOffset")
        Me.txtOffset.Name = "txtOffset"
        '
        'txtModulo
        '
        resources.ApplyResources(Me.txtModulo, "txtModulo")
        Me.txtModulo.Name = "txtModulo"
        '
        'txtPulseTime
        '
        resources.ApplyResources(Me.txtPulseTime, "txtPulseTime")
        Me.txtPulseTime.Name = "txtPulseTime"
        '
        'txtCompLvlLow
        '
        resources.ApplyResources(Me.txtCompLvlLow, "txtCompLvlLow")
        Me.txtCompLvlLow.Name = "txtCompLvlLow"
        '
        'txtCompLvlHigh
        '
        resources.ApplyResources(Me.txtCompLvlHigh, "txtCompLvlHigh")
        Me.txtCompLvlHigh.Name = "txtCompLvlHigh"
        '
        'txtModulo_2
        '
        resources.ApplyResources(Me.txtModulo_2, "txtModulo_2")
        Me.txtModulo_2.Name = "txtModulo_2"
        '
        'txtPulseTime_1
        '
        resources.ApplyResources(Me.txtPulseTime_1, "txtPulseTime_1")
        Me.txtPulseTime_1.Name = "txtPulseTime_1"
        '
        'txtPulseTime_2
        '
        resources.ApplyResources(Me.txtPulseTime_2, "txtPulseTime_2")
        Me.txtPulseTime_2.Name = "txtPulseTime_2"
        '
        'txtCompLvlLow_1
        '
        resources.ApplyResources(Me.txtCompLvlLow_1, "txtCompLvlLow_1")
        Me.txtCompLvlLow_1.Name = "txtCompLvlLow_1"
        '
        'txtCompLvlLow_2
        '
        resources.ApplyResources(Me.txtCompLvlLow_2, "txtCompLvlLow_2")
        Me.txtCompLvlLow_2.Name = "txtCompLvlLow_2"
        '
        'txtCompLvlHigh_1
        '
        resources.ApplyResources(Me.txtCompLvlHigh_1, "txtCompLvlHigh_1")
        Me.txtCompLvlHigh_1.Name = "txtCompLvlHigh_1"
        '
        'txtCompLvlHigh_2
        '
        resources.ApplyResources(Me.txtCompLvlHigh_2, "txtCompLvlHigh_2")
        Me.txtCompLvlHigh_2.Name = "txtCompLvlHigh_2"
        '
        'lbl2nd
        '
        resources.ApplyResources(Me.lbl2nd, "lbl2nd")
        Me.lbl2nd.ForeColor = System.Drawing.Color.White
        Me.lbl2nd.Name = "lbl2nd"
        '
        'lbl3rd
        '
        resources.ApplyResources(Me.lbl3rd, "lbl3rd")
        Me.lbl3rd.ForeColor = System.Drawing.Color.White
        Me.lbl3rd.Name = "lbl3rd"
        '
        'PicBoxComparator
        '
        Me.PicBoxComparator.Image = My.Resources.Resources.Comparator
        resources.ApplyResources(Me.PicBoxComparator, "PicBoxComparator")
        Me.PicBoxComparator.Name = "PicBoxComparator"
        Me.PicBoxComparator.TabStop = False
        '
        'SettingPC
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.PicBoxComparator)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingPC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PicBoxComparator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCompareMode As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCompLvlLow As System.Windows.Forms.Label
    Friend WithEvents lblCompLvlHigh As System.Windows.Forms.Label
    Friend WithEvents lblPulseTime As System.Windows.Forms.Label
    Friend WithEvents lblModulo As System.Windows.Forms.Label
    Friend WithEvents cbbCompareMode As System.Windows.Forms.ComboBox
    Friend WithEvents txtOffset As System.Windows.Forms.TextBox
    Friend WithEvents txtModulo As System.Windows.Forms.TextBox
    Friend WithEvents txtPulseTime As System.Windows.Forms.TextBox
    Friend WithEvents txtCompLvlLow As System.Windows.Forms.TextBox
    Friend WithEvents txtCompLvlHigh As System.Windows.Forms.TextBox
    Friend WithEvents PicBoxComparator As System.Windows.Forms.PictureBox
    Friend WithEvents txtModulo_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOffset_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOffset_1 As System.Windows.Forms.TextBox
    Friend WithEvents cbbCompareMode_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbbCompareMode_1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtModulo_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPulseTime_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPulseTime_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompLvlLow_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompLvlLow_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompLvlHigh_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCompLvlHigh_2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl1st As System.Windows.Forms.Label
    Friend WithEvents lbl2nd As System.Windows.Forms.Label
    Friend WithEvents lbl3rd As System.Windows.Forms.Label
End Class
