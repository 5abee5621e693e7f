<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Debugger
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmsMessage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOutQ = New System.Windows.Forms.Label()
        Me.lblRX = New System.Windows.Forms.Label()
        Me.lblTempArray = New System.Windows.Forms.Label()
        Me.lblTX = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tlpMid = New System.Windows.Forms.TableLayoutPanel()
        Me.chkReadOK = New System.Windows.Forms.CheckBox()
        Me.chkWriteOK = New System.Windows.Forms.CheckBox()
        Me.chkOQTA = New System.Windows.Forms.CheckBox()
        Me.chkLogMsg = New System.Windows.Forms.CheckBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.cmsMessage.SuspendLayout()
        Me.tlpTop.SuspendLayout()
        Me.tlpMid.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsMessage
        '
        Me.cmsMessage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiClear})
        Me.cmsMessage.Name = "cmsMessage"
        Me.cmsMessage.Size = New System.Drawing.Size(104, 26)
        '
        'tsmiClear
        '
        Me.tsmiClear.Name = "tsmiClear"
        Me.tsmiClear.Size = New System.Drawing.Size(103, 22)
        Me.tsmiClear.Text = "Clear"
        '
        'tlpTop
        '
        Me.tlpTop.ColumnCount = 3
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpTop.Controls.Add(Me.lblOutQ, 0, 0)
        Me.tlpTop.Controls.Add(Me.lblRX, 0, 0)
        Me.tlpTop.Controls.Add(Me.lblTempArray, 0, 1)
        Me.tlpTop.Controls.Add(Me.lblTX, 0, 1)
        Me.tlpTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpTop.Location = New System.Drawing.Point(0, 0)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 2
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTop.Size = New System.Drawing.Size(407, 51)
        Me.tlpTop.TabIndex = 1
        '
        'lblOutQ
        '
        Me.lblOutQ.AutoSize = True
        Me.lblOutQ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutQ.Location = New System.Drawing.Point(153, 0)
        Me.lblOutQ.Name = "lblOutQ"
        Me.lblOutQ.Size = New System.Drawing.Size(144, 25)
        Me.lblOutQ.TabIndex = 1
        Me.lblOutQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRX
        '
        Me.lblRX.AutoSize = True
        Me.lblRX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRX.Location = New System.Drawing.Point(3, 0)
        Me.lblRX.Name = "lblRX"
        Me.lblRX.Size = New System.Drawing.Size(144, 25)
        Me.lblRX.TabIndex = 0
        Me.lblRX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTempArray
        '
        Me.lblTempArray.AutoSize = True
        Me.lblTempArray.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTempArray.Location = New System.Drawing.Point(153, 25)
        Me.lblTempArray.Name = "lblTempArray"
        Me.lblTempArray.Size = New System.Drawing.Size(144, 26)
        Me.lblTempArray.TabIndex = 2
        Me.lblTempArray.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTX
        '
        Me.lblTX.AutoSize = True
        Me.lblTX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTX.Location = New System.Drawing.Point(3, 25)
        Me.lblTX.Name = "lblTX"
        Me.lblTX.Size = New System.Drawing.Size(144, 26)
        Me.lblTX.TabIndex = 3
        Me.lblTX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        '
        'tlpMid
        '
        Me.tlpMid.ColumnCount = 5
        Me.tlpMid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpMid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpMid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpMid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpMid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpMid.Controls.Add(Me.chkReadOK, 0, 0)
        Me.tlpMid.Controls.Add(Me.chkWriteOK, 1, 0)
        Me.tlpMid.Controls.Add(Me.chkOQTA, 2, 0)
        Me.tlpMid.Controls.Add(Me.chkLogMsg, 3, 0)
        Me.tlpMid.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpMid.Location = New System.Drawing.Point(0, 51)
        Me.tlpMid.Name = "tlpMid"
        Me.tlpMid.RowCount = 1
        Me.tlpMid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMid.Size = New System.Drawing.Size(407, 28)
        Me.tlpMid.TabIndex = 3
        '
        'chkReadOK
        '
        Me.chkReadOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkReadOK.AutoSize = True
        Me.chkReadOK.Location = New System.Drawing.Point(7, 5)
        Me.chkReadOK.Name = "chkReadOK"
        Me.chkReadOK.Size = New System.Drawing.Size(76, 18)
        Me.chkReadOK.TabIndex = 0
        Me.chkReadOK.Text = "ReadOK"
        Me.chkReadOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkReadOK.UseVisualStyleBackColor = True
        '
        'chkWriteOK
        '
        Me.chkWriteOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkWriteOK.AutoSize = True
        Me.chkWriteOK.Location = New System.Drawing.Point(96, 5)
        Me.chkWriteOK.Name = "chkWriteOK"
        Me.chkWriteOK.Size = New System.Drawing.Size(78, 18)
        Me.chkWriteOK.TabIndex = 1
        Me.chkWriteOK.Text = "WriteOK"
        Me.chkWriteOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkWriteOK.UseVisualStyleBackColor = True
        '
        'chkOQTA
        '
        Me.chkOQTA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkOQTA.AutoSize = True
        Me.chkOQTA.Location = New System.Drawing.Point(193, 5)
        Me.chkOQTA.Name = "chkOQTA"
        Me.chkOQTA.Size = New System.Drawing.Size(64, 18)
        Me.chkOQTA.TabIndex = 2
        Me.chkOQTA.Text = "OQ,TA"
        Me.chkOQTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkOQTA.UseVisualStyleBackColor = True
        '
        'chkLogMsg
        '
        Me.chkLogMsg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkLogMsg.AutoSize = True
        Me.chkLogMsg.Location = New System.Drawing.Point(278, 5)
        Me.chkLogMsg.Name = "chkLogMsg"
        Me.chkLogMsg.Size = New System.Drawing.Size(74, 18)
        Me.chkLogMsg.TabIndex = 3
        Me.chkLogMsg.Text = "LogMsg"
        Me.chkLogMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkLogMsg.UseVisualStyleBackColor = True
        '
        'txtMessage
        '
        Me.txtMessage.ContextMenu = Nothing ' Mono's TextBox has its own Cut/Copy menu, which shows before ContextMenuStrip
        Me.txtMessage.ContextMenuStrip = Me.cmsMessage
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Location = New System.Drawing.Point(0, 79)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(407, 278)
        Me.txtMessage.TabIndex = 4
        '
        'Debugger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.tlpMid)
        Me.Controls.Add(Me.tlpTop)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Debugger"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Debugger"
        Me.TopMost = True
        Me.cmsMessage.ResumeLayout(False)
        Me.tlpTop.ResumeLayout(False)
        Me.tlpTop.PerformLayout()
        Me.tlpMid.ResumeLayout(False)
        Me.tlpMid.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmsMessage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOutQ As System.Windows.Forms.Label
    Friend WithEvents lblRX As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblTempArray As System.Windows.Forms.Label
    Friend WithEvents lblTX As System.Windows.Forms.Label
    Friend WithEvents tlpMid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkReadOK As System.Windows.Forms.CheckBox
    Friend WithEvents chkWriteOK As System.Windows.Forms.CheckBox
    Friend WithEvents chkOQTA As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogMsg As System.Windows.Forms.CheckBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
End Class
