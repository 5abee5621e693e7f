<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preference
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preference))
        Me.LanguagePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbLanguage = New System.Windows.Forms.ComboBox()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbUnitAcceleration = New System.Windows.Forms.ComboBox()
        Me.cbbUnitVelocity = New System.Windows.Forms.ComboBox()
        Me.lblUnitAcceleration = New System.Windows.Forms.Label()
        Me.lblUnitVelocity = New System.Windows.Forms.Label()
        Me.lblUnitPosition = New System.Windows.Forms.Label()
        Me.cbbUnitPosition = New System.Windows.Forms.ComboBox()
        Me.lblUnitTitle = New System.Windows.Forms.Label()
        Me.chkErrorMotorOff = New System.Windows.Forms.CheckBox()
        Me.LanguagePanel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LanguagePanel
        '
        resources.ApplyResources(Me.LanguagePanel, "LanguagePanel")
        Me.LanguagePanel.Controls.Add(Me.cbbLanguage, 0, 0)
        Me.LanguagePanel.Name = "LanguagePanel"
        '
        'cbbLanguage
        '
        resources.ApplyResources(Me.cbbLanguage, "cbbLanguage")
        Me.cbbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLanguage.FormattingEnabled = True
        Me.cbbLanguage.Items.AddRange(New Object() {resources.GetString("cbbLanguage.Items"), resources.GetString("cbbLanguage.Items1"), resources.GetString("cbbLanguage.Items2"), resources.GetString("cbbLanguage.Items3"), resources.GetString("cbbLanguage.Items4")})
        Me.cbbLanguage.Name = "cbbLanguage"
        '
        'lblLanguage
        '
        resources.ApplyResources(Me.lblLanguage, "lblLanguage")
        Me.lblLanguage.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblLanguage.Name = "lblLanguage"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.cbbUnitAcceleration, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbUnitVelocity, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUnitAcceleration, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUnitVelocity, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUnitPosition, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbUnitPosition, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'cbbUnitAcceleration
        '
        resources.ApplyResources(Me.cbbUnitAcceleration, "cbbUnitAcceleration")
        Me.cbbUnitAcceleration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbUnitAcceleration.FormattingEnabled = True
        Me.cbbUnitAcceleration.Name = "cbbUnitAcceleration"
        '
        'cbbUnitVelocity
        '
        resources.ApplyResources(Me.cbbUnitVelocity, "cbbUnitVelocity")
        Me.cbbUnitVelocity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbUnitVelocity.FormattingEnabled = True
        Me.cbbUnitVelocity.Name = "cbbUnitVelocity"
        '
        'lblUnitAcceleration
        '
        resources.ApplyResources(Me.lblUnitAcceleration, "lblUnitAcceleration")
        Me.lblUnitAcceleration.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblUnitAcceleration.Name = "lblUnitAcceleration"
        '
        'lblUnitVelocity
        '
        resources.ApplyResources(Me.lblUnitVelocity, "lblUnitVelocity")
        Me.lblUnitVelocity.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblUnitVelocity.Name = "lblUnitVelocity"
        '
        'lblUnitPosition
        '
        resources.ApplyResources(Me.lblUnitPosition, "lblUnitPosition")
        Me.lblUnitPosition.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblUnitPosition.Name = "lblUnitPosition"
        '
        'cbbUnitPosition
        '
        resources.ApplyResources(Me.cbbUnitPosition, "cbbUnitPosition")
        Me.cbbUnitPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbUnitPosition.FormattingEnabled = True
        Me.cbbUnitPosition.Name = "cbbUnitPosition"
        '
        'lblUnitTitle
        '
        resources.ApplyResources(Me.lblUnitTitle, "lblUnitTitle")
        Me.lblUnitTitle.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblUnitTitle.Name = "lblUnitTitle"
        '
        'chkErrorMotorOff
        '
        resources.ApplyResources(Me.chkErrorMotorOff, "chkErrorMotorOff")
        Me.chkErrorMotorOff.ForeColor = System.Drawing.Color.White
        Me.chkErrorMotorOff.Name = "chkErrorMotorOff"
        Me.chkErrorMotorOff.UseVisualStyleBackColor = True
        '
        'Preference
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.lblUnitTitle)
        Me.Controls.Add(Me.chkErrorMotorOff)
        Me.Controls.Add(Me.lblLanguage)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.LanguagePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preference"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.LanguagePanel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LanguagePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbbUnitPosition As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnitTitle As System.Windows.Forms.Label
    Friend WithEvents chkErrorMotorOff As System.Windows.Forms.CheckBox
    Friend WithEvents cbbUnitAcceleration As System.Windows.Forms.ComboBox
    Friend WithEvents cbbUnitVelocity As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnitAcceleration As System.Windows.Forms.Label
    Friend WithEvents lblUnitVelocity As System.Windows.Forms.Label
    Friend WithEvents lblUnitPosition As System.Windows.Forms.Label
End Class
