<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Communication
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Communication))
        Me.tlpRS232 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cbbBaud = New System.Windows.Forms.ComboBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cbbPort = New System.Windows.Forms.ComboBox()
        Me.tceCommunication = New CSharpWin.TabControlEx()
        Me.tpRS232 = New System.Windows.Forms.TabPage()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnSearchPort = New System.Windows.Forms.Button()
        Me.btnDisconnect = New System.Windows.Forms.Button()
        Me.tpPreview = New System.Windows.Forms.TabPage()
        Me.btnPreviewLoadFile = New System.Windows.Forms.Button()
        Me.lblPreviewTitle = New System.Windows.Forms.Label()
        Me.chkPreviewEnable = New System.Windows.Forms.CheckBox()
        Me.tlpRS232.SuspendLayout()
        Me.tceCommunication.SuspendLayout()
        Me.tpRS232.SuspendLayout()
        Me.tpPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpRS232
        '
        resources.ApplyResources(Me.tlpRS232, "tlpRS232")
        Me.tlpRS232.Controls.Add(Me.lblBaud, 0, 0)
        Me.tlpRS232.Controls.Add(Me.cbbBaud, 1, 0)
        Me.tlpRS232.Controls.Add(Me.lblPort, 0, 1)
        Me.tlpRS232.Controls.Add(Me.cbbPort, 1, 1)
        Me.tlpRS232.Name = "tlpRS232"
        '
        'lblBaud
        '
        resources.ApplyResources(Me.lblBaud, "lblBaud")
        Me.lblBaud.ForeColor = System.Drawing.Color.White
        Me.lblBaud.Name = "lblBaud"
        '
        'cbbBaud
        '
        Me.cbbBaud.BackColor = System.Drawing.SystemColors.ScrollBar
        resources.ApplyResources(Me.cbbBaud, "cbbBaud")
        Me.cbbBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbBaud.FormattingEnabled = True
        Me.cbbBaud.Items.AddRange(New Object() {resources.GetString("cbbBaud.Items"), resources.GetString("cbbBaud.Items1"), resources.GetString("cbbBaud.Items2"), resources.GetString("cbbBaud.Items3"), resources.GetString("cbbBaud.Items4"), resources.GetString("cbbBaud.Items5"), resources.GetString("cbbBaud.Items6"), resources.GetString("cbbBaud.Items7"), resources.GetString("cbbBaud.Items8"), resources.GetString("cbbBaud.Items9")})
        Me.cbbBaud.Name = "cbbBaud"
        '
        'lblPort
        '
        resources.ApplyResources(Me.lblPort, "lblPort")
        Me.lblPort.ForeColor = System.Drawing.Color.White
        Me.lblPort.Name = "lblPort"
        '
        'cbbPort
        '
        Me.cbbPort.BackColor = System.Drawing.SystemColors.ScrollBar
        resources.ApplyResources(Me.cbbPort, "cbbPort")
        Me.cbbPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPort.FormattingEnabled = True
        Me.cbbPort.Items.AddRange(New Object() {resources.GetString("cbbPort.Items")})
        Me.cbbPort.Name = "cbbPort"
        '
        'tceCommunication
        '
        Me.tceCommunication.ArrowColor = System.Drawing.Color.DimGray
        Me.tceCommunication.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tceCommunication.BaseColor = System.Drawing.Color.LightGray
        Me.tceCommunication.BorderColor = System.Drawing.Color.White
        Me.tceCommunication.Controls.Add(Me.tpRS232)
        Me.tceCommunication.Controls.Add(Me.tpPreview)
        resources.ApplyResources(Me.tceCommunication, "tceCommunication")
        Me.tceCommunication.Name = "tceCommunication"
        Me.tceCommunication.SelectedIndex = 0
        '
        'tpRS232
        '
        Me.tpRS232.Controls.Add(Me.btnConnect)
        Me.tpRS232.Controls.Add(Me.btnSearchPort)
        Me.tpRS232.Controls.Add(Me.btnDisconnect)
        Me.tpRS232.Controls.Add(Me.tlpRS232)
        resources.ApplyResources(Me.tpRS232, "tpRS232")
        Me.tpRS232.Name = "tpRS232"
        '
        'btnConnect
        '
        resources.ApplyResources(Me.btnConnect, "btnConnect")
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnSearchPort
        '
        Me.btnSearchPort.BackgroundImage = My.Resources.Resources.SearchPort
        resources.ApplyResources(Me.btnSearchPort, "btnSearchPort")
        Me.btnSearchPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSearchPort.Name = "btnSearchPort"
        Me.btnSearchPort.UseVisualStyleBackColor = True
        '
        'btnDisconnect
        '
        resources.ApplyResources(Me.btnDisconnect, "btnDisconnect")
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'tpPreview
        '
        Me.tpPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpPreview.Controls.Add(Me.btnPreviewLoadFile)
        Me.tpPreview.Controls.Add(Me.lblPreviewTitle)
        Me.tpPreview.Controls.Add(Me.chkPreviewEnable)
        resources.ApplyResources(Me.tpPreview, "tpPreview")
        Me.tpPreview.Name = "tpPreview"
        '
        'btnPreviewLoadFile
        '
        resources.ApplyResources(Me.btnPreviewLoadFile, "btnPreviewLoadFile")
        Me.btnPreviewLoadFile.Name = "btnPreviewLoadFile"
        Me.btnPreviewLoadFile.UseVisualStyleBackColor = True
        '
        'lblPreviewTitle
        '
        resources.ApplyResources(Me.lblPreviewTitle, "lblPreviewTitle")
        Me.lblPreviewTitle.ForeColor = System.Drawing.Color.White
        Me.lblPreviewTitle.Name = "lblPreviewTitle"
        '
        'chkPreviewEnable
        '
        resources.ApplyResources(Me.chkPreviewEnable, "chkPreviewEnable")
        Me.chkPreviewEnable.ForeColor = System.Drawing.Color.White
        Me.chkPreviewEnable.Name = "chkPreviewEnable"
        Me.chkPreviewEnable.UseVisualStyleBackColor = True
        '
        'Communication
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.tceCommunication)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Communication"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tlpRS232.ResumeLayout(False)
        Me.tlpRS232.PerformLayout()
        Me.tceCommunication.ResumeLayout(False)
        Me.tpRS232.ResumeLayout(False)
        Me.tpPreview.ResumeLayout(False)
        Me.tpPreview.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpRS232 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cbbPort As System.Windows.Forms.ComboBox
    Friend WithEvents cbbBaud As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents tceCommunication As CSharpWin.TabControlEx
    Friend WithEvents tpRS232 As System.Windows.Forms.TabPage
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnSearchPort As System.Windows.Forms.Button
    Friend WithEvents tpPreview As System.Windows.Forms.TabPage
    Friend WithEvents btnPreviewLoadFile As System.Windows.Forms.Button
    Friend WithEvents lblPreviewTitle As System.Windows.Forms.Label
    Friend WithEvents chkPreviewEnable As System.Windows.Forms.CheckBox
End Class
