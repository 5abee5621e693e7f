<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingAC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingAC))
        Me.tlpVZ = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVZC = New System.Windows.Forms.Label()
        Me.lblThreshold = New System.Windows.Forms.Label()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.txtThreshold = New System.Windows.Forms.TextBox()
        Me.txtPeriod = New System.Windows.Forms.TextBox()
        Me.tlpIPEFF = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIPEFF = New System.Windows.Forms.Label()
        Me.txtIPEFF = New System.Windows.Forms.TextBox()
        Me.tlpEncoderEmulator = New System.Windows.Forms.TableLayoutPanel()
        Me.txtMultiplier = New System.Windows.Forms.TextBox()
        Me.txtDivisor = New System.Windows.Forms.TextBox()
        Me.lblMultiplier = New System.Windows.Forms.Label()
        Me.lblDivisor = New System.Windows.Forms.Label()
        Me.tlpEncoder = New System.Windows.Forms.TableLayoutPanel()
        Me.txtEncAuxPos = New System.Windows.Forms.TextBox()
        Me.cbbEOS = New System.Windows.Forms.ComboBox()
        Me.lblEncAuxPos = New System.Windows.Forms.Label()
        Me.lblEOS = New System.Windows.Forms.Label()
        Me.lblAERM = New System.Windows.Forms.Label()
        Me.cbbAERM = New System.Windows.Forms.ComboBox()
        Me.lblEmpty = New System.Windows.Forms.Label()
        Me.btnEncAuxPosSet = New System.Windows.Forms.Button()
        Me.gbMain = New System.Windows.Forms.GroupBox()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlRatio = New System.Windows.Forms.Panel()
        Me.cbbRatioChoose = New System.Windows.Forms.ComboBox()
        Me.tlpRatio = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDenominator = New System.Windows.Forms.TextBox()
        Me.txtNumerator = New System.Windows.Forms.TextBox()
        Me.lblRatio = New System.Windows.Forms.Label()
        Me.gbAnalogOffset = New System.Windows.Forms.GroupBox()
        Me.lblOffsetValue = New System.Windows.Forms.Label()
        Me.txtOffsetValue = New System.Windows.Forms.TextBox()
        Me.btnAdjustment = New System.Windows.Forms.Button()
        Me.tlpCommandBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCommandBottom = New System.Windows.Forms.Label()
        Me.txtCommandBottom = New System.Windows.Forms.TextBox()
        Me.lblCommandBottomUnit = New System.Windows.Forms.Label()
        Me.tlpCommandTop = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCommandTop = New System.Windows.Forms.TextBox()
        Me.lblCommandTopUnit = New System.Windows.Forms.Label()
        Me.lblCommandTop = New System.Windows.Forms.Label()
        Me.tlpFilter = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.lblFilterUnit = New System.Windows.Forms.Label()
        Me.tlpScale = New System.Windows.Forms.TableLayoutPanel()
        Me.lblScaleUnit = New System.Windows.Forms.Label()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.txtScale = New System.Windows.Forms.TextBox()
        Me.tlpSource = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.tlpMode = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbMode = New System.Windows.Forms.ComboBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.tlpAuxiliaryInput = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAuxiliaryInput = New System.Windows.Forms.Label()
        Me.cbbAuxiliaryInput = New System.Windows.Forms.ComboBox()
        Me.tlpSignalType = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbSignalType = New System.Windows.Forms.ComboBox()
        Me.lblSignalType = New System.Windows.Forms.Label()
        Me.tlpDeadBand = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDeadBandUnit = New System.Windows.Forms.Label()
        Me.txtDeadBand = New System.Windows.Forms.TextBox()
        Me.lblDeadBand = New System.Windows.Forms.Label()
        Me.tlpVZ.SuspendLayout()
        Me.tlpIPEFF.SuspendLayout()
        Me.tlpEncoderEmulator.SuspendLayout()
        Me.tlpEncoder.SuspendLayout()
        Me.gbMain.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlRatio.SuspendLayout()
        Me.tlpRatio.SuspendLayout()
        Me.gbAnalogOffset.SuspendLayout()
        Me.tlpCommandBottom.SuspendLayout()
        Me.tlpCommandTop.SuspendLayout()
        Me.tlpFilter.SuspendLayout()
        Me.tlpScale.SuspendLayout()
        Me.tlpSource.SuspendLayout()
        Me.tlpMode.SuspendLayout()
        Me.tlpAuxiliaryInput.SuspendLayout()
        Me.tlpSignalType.SuspendLayout()
        Me.tlpDeadBand.SuspendLayout()
        Me.tlpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpVZ
        '
        resources.ApplyResources(Me.tlpVZ, "tlpVZ")
        Me.tlpVZ.Controls.Add(Me.lblVZC, 0, 0)
        Me.tlpVZ.Controls.Add(Me.lblThreshold, 0, 1)
        Me.tlpVZ.Controls.Add(Me.lblPeriod, 0, 2)
        Me.tlpVZ.Controls.Add(Me.txtThreshold, 1, 1)
        Me.tlpVZ.Controls.Add(Me.txtPeriod, 1, 2)
        Me.tlpVZ.Name = "tlpVZ"
        '
        'lblVZC
        '
        resources.ApplyResources(Me.lblVZC, "lblVZC")
        Me.tlpVZ.SetColumnSpan(Me.lblVZC, 2)
        Me.lblVZC.ForeColor = System.Drawing.Color.White
        Me.lblVZC.Name = "lblVZC"
        '
        'lblThreshold
        '
        resources.ApplyResources(Me.lblThreshold, "lblThreshold")
        Me.lblThreshold.ForeColor = System.Drawing.Color.White
        Me.lblThreshold.Name = "lblThreshold"
        '
        'lblPeriod
        '
        resources.ApplyResources(Me.lblPeriod, "lblPeriod")
        Me.lblPeriod.ForeColor = System.Drawing.Color.White
        Me.lblPeriod.Name = "lblPeriod"
        '
        'txtThreshold
        '
        resources.ApplyResources(Me.txtThreshold, "txtThreshold")
        Me.txtThreshold.Name = "txtThreshold"
        '
        'txtPeriod
        '
        resources.ApplyResources(Me.txtPeriod, "txtPeriod")
        Me.txtPeriod.Name = "txtPeriod"
        '
        'tlpIPEFF
        '
        resources.ApplyResources(Me.tlpIPEFF, "tlpIPEFF")
        Me.tlpIPEFF.Controls.Add(Me.lblIPEFF, 0, 0)
        Me.tlpIPEFF.Controls.Add(Me.txtIPEFF, 1, 0)
        Me.tlpIPEFF.Name = "tlpIPEFF"
        '
        'lblIPEFF
        '
        resources.ApplyResources(Me.lblIPEFF, "lblIPEFF")
        Me.lblIPEFF.ForeColor = System.Drawing.Color.White
        Me.lblIPEFF.Name = "lblIPEFF"
        '
        'txtIPEFF
        '
        resources.ApplyResources(Me.txtIPEFF, "txtIPEFF")
        Me.txtIPEFF.Name = "txtIPEFF"
        '
        'tlpEncoderEmulator
        '
        resources.ApplyResources(Me.tlpEncoderEmulator, "tlpEncoderEmulator")
        Me.tlpEncoderEmulator.Controls.Add(Me.txtMultiplier, 1, 0)
        Me.tlpEncoderEmulator.Controls.Add(Me.txtDivisor, 3, 0)
        Me.tlpEncoderEmulator.Controls.Add(Me.lblMultiplier, 0, 0)
        Me.tlpEncoderEmulator.Controls.Add(Me.lblDivisor, 2, 0)
        Me.tlpEncoderEmulator.Name = "tlpEncoderEmulator"
        '
        'txtMultiplier
        '
        resources.ApplyResources(Me.txtMultiplier, "txtMultiplier")
        Me.txtMultiplier.Name = "txtMultiplier"
        '
        'txtDivisor
        '
        resources.ApplyResources(Me.txtDivisor, "txtDivisor")
        Me.txtDivisor.Name = "txtDivisor"
        '
        'lblMultiplier
        '
        resources.ApplyResources(Me.lblMultiplier, "lblMultiplier")
        Me.lblMultiplier.ForeColor = System.Drawing.Color.White
        Me.lblMultiplier.Name = "lblMultiplier"
        '
        'lblDivisor
        '
        resources.ApplyResources(Me.lblDivisor, "lblDivisor")
        Me.lblDivisor.ForeColor = System.Drawing.Color.White
        Me.lblDivisor.Name = "lblDivisor"
        '
        'tlpEncoder
        '
        resources.ApplyResources(Me.tlpEncoder, "tlpEncoder")
        Me.tlpEncoder.Controls.Add(Me.txtEncAuxPos, 3, 0)
        Me.tlpEncoder.Controls.Add(Me.cbbEOS, 1, 1)
        Me.tlpEncoder.Controls.Add(Me.lblEncAuxPos, 2, 0)
        Me.tlpEncoder.Controls.Add(Me.lblEOS, 0, 1)
        Me.tlpEncoder.Controls.Add(Me.lblAERM, 0, 0)
        Me.tlpEncoder.Controls.Add(Me.cbbAERM, 1, 0)
        Me.tlpEncoder.Controls.Add(Me.lblEmpty, 2, 1)
        Me.tlpEncoder.Controls.Add(Me.btnEncAuxPosSet, 4, 0)
        Me.tlpEncoder.ForeColor = System.Drawing.Color.White
        Me.tlpEncoder.Name = "tlpEncoder"
        '
        'txtEncAuxPos
        '
        Me.txtEncAuxPos.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtEncAuxPos, "txtEncAuxPos")
        Me.txtEncAuxPos.Name = "txtEncAuxPos"
        '
        'cbbEOS
        '
        resources.ApplyResources(Me.cbbEOS, "cbbEOS")
        Me.cbbEOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbEOS.FormattingEnabled = True
        Me.cbbEOS.Items.AddRange(New Object() {resources.GetString("cbbEOS.Items"), resources.GetString("cbbEOS.Items1")})
        Me.cbbEOS.Name = "cbbEOS"
        '
        'lblEncAuxPos
        '
        resources.ApplyResources(Me.lblEncAuxPos, "lblEncAuxPos")
        Me.lblEncAuxPos.ForeColor = System.Drawing.Color.White
        Me.lblEncAuxPos.Name = "lblEncAuxPos"
        '
        'lblEOS
        '
        resources.ApplyResources(Me.lblEOS, "lblEOS")
        Me.lblEOS.Name = "lblEOS"
        '
        'lblAERM
        '
        resources.ApplyResources(Me.lblAERM, "lblAERM")
        Me.lblAERM.Name = "lblAERM"
        '
        'cbbAERM
        '
        resources.ApplyResources(Me.cbbAERM, "cbbAERM")
        Me.cbbAERM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAERM.FormattingEnabled = True
        Me.cbbAERM.Items.AddRange(New Object() {resources.GetString("cbbAERM.Items"), resources.GetString("cbbAERM.Items1"), resources.GetString("cbbAERM.Items2")})
        Me.cbbAERM.Name = "cbbAERM"
        '
        'lblEmpty
        '
        resources.ApplyResources(Me.lblEmpty, "lblEmpty")
        Me.tlpEncoder.SetColumnSpan(Me.lblEmpty, 3)
        Me.lblEmpty.Name = "lblEmpty"
        '
        'btnEncAuxPosSet
        '
        resources.ApplyResources(Me.btnEncAuxPosSet, "btnEncAuxPosSet")
        Me.btnEncAuxPosSet.Name = "btnEncAuxPosSet"
        Me.btnEncAuxPosSet.UseVisualStyleBackColor = True
        '
        'gbMain
        '
        Me.gbMain.Controls.Add(Me.pnlMain)
        resources.ApplyResources(Me.gbMain, "gbMain")
        Me.gbMain.Name = "gbMain"
        Me.gbMain.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.BackgroundImage = My.Resources.AuxBackground
        resources.ApplyResources(Me.pnlMain, "pnlMain")
        Me.pnlMain.Controls.Add(Me.pnlRatio)
        Me.pnlMain.Controls.Add(Me.gbAnalogOffset)
        Me.pnlMain.Controls.Add(Me.tlpCommandBottom)
        Me.pnlMain.Controls.Add(Me.tlpCommandTop)
        Me.pnlMain.Controls.Add(Me.tlpFilter)
        Me.pnlMain.Controls.Add(Me.tlpScale)
        Me.pnlMain.Controls.Add(Me.tlpSource)
        Me.pnlMain.Controls.Add(Me.tlpMode)
        Me.pnlMain.Controls.Add(Me.tlpAuxiliaryInput)
        Me.pnlMain.Controls.Add(Me.tlpSignalType)
        Me.pnlMain.Controls.Add(Me.tlpDeadBand)
        Me.pnlMain.Name = "pnlMain"
        '
        'pnlRatio
        '
        Me.pnlRatio.BackColor = System.Drawing.Color.Transparent
        Me.pnlRatio.Controls.Add(Me.cbbRatioChoose)
        Me.pnlRatio.Controls.Add(Me.tlpRatio)
        resources.ApplyResources(Me.pnlRatio, "pnlRatio")
        Me.pnlRatio.Name = "pnlRatio"
        '
        'cbbRatioChoose
        '
        Me.cbbRatioChoose.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbRatioChoose.FormattingEnabled = True
        Me.cbbRatioChoose.Items.AddRange(New Object() {resources.GetString("cbbRatioChoose.Items"), resources.GetString("cbbRatioChoose.Items1")})
        resources.ApplyResources(Me.cbbRatioChoose, "cbbRatioChoose")
        Me.cbbRatioChoose.Name = "cbbRatioChoose"
        '
        'tlpRatio
        '
        resources.ApplyResources(Me.tlpRatio, "tlpRatio")
        Me.tlpRatio.BackColor = System.Drawing.Color.Transparent
        Me.tlpRatio.Controls.Add(Me.txtDenominator, 0, 2)
        Me.tlpRatio.Controls.Add(Me.txtNumerator, 0, 1)
        Me.tlpRatio.Controls.Add(Me.lblRatio, 0, 0)
        Me.tlpRatio.Name = "tlpRatio"
        '
        'txtDenominator
        '
        resources.ApplyResources(Me.txtDenominator, "txtDenominator")
        Me.txtDenominator.Name = "txtDenominator"
        '
        'txtNumerator
        '
        resources.ApplyResources(Me.txtNumerator, "txtNumerator")
        Me.txtNumerator.Name = "txtNumerator"
        '
        'lblRatio
        '
        resources.ApplyResources(Me.lblRatio, "lblRatio")
        Me.lblRatio.ForeColor = System.Drawing.Color.White
        Me.lblRatio.Name = "lblRatio"
        '
        'gbAnalogOffset
        '
        Me.gbAnalogOffset.BackColor = System.Drawing.Color.Gray
        Me.gbAnalogOffset.Controls.Add(Me.lblOffsetValue)
        Me.gbAnalogOffset.Controls.Add(Me.txtOffsetValue)
        Me.gbAnalogOffset.Controls.Add(Me.btnAdjustment)
        resources.ApplyResources(Me.gbAnalogOffset, "gbAnalogOffset")
        Me.gbAnalogOffset.ForeColor = System.Drawing.Color.White
        Me.gbAnalogOffset.Name = "gbAnalogOffset"
        Me.gbAnalogOffset.TabStop = False
        '
        'lblOffsetValue
        '
        resources.ApplyResources(Me.lblOffsetValue, "lblOffsetValue")
        Me.lblOffsetValue.Name = "lblOffsetValue"
        '
        'txtOffsetValue
        '
        resources.ApplyResources(Me.txtOffsetValue, "txtOffsetValue")
        Me.txtOffsetValue.Name = "txtOffsetValue"
        '
        'btnAdjustment
        '
        Me.btnAdjustment.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnAdjustment, "btnAdjustment")
        Me.btnAdjustment.Name = "btnAdjustment"
        Me.btnAdjustment.UseVisualStyleBackColor = True
        '
        'tlpCommandBottom
        '
        Me.tlpCommandBottom.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpCommandBottom, "tlpCommandBottom")
        Me.tlpCommandBottom.Controls.Add(Me.lblCommandBottom, 0, 0)
        Me.tlpCommandBottom.Controls.Add(Me.txtCommandBottom, 0, 1)
        Me.tlpCommandBottom.Controls.Add(Me.lblCommandBottomUnit, 1, 1)
        Me.tlpCommandBottom.Name = "tlpCommandBottom"
        '
        'lblCommandBottom
        '
        resources.ApplyResources(Me.lblCommandBottom, "lblCommandBottom")
        Me.tlpCommandBottom.SetColumnSpan(Me.lblCommandBottom, 2)
        Me.lblCommandBottom.ForeColor = System.Drawing.Color.White
        Me.lblCommandBottom.Name = "lblCommandBottom"
        '
        'txtCommandBottom
        '
        resources.ApplyResources(Me.txtCommandBottom, "txtCommandBottom")
        Me.txtCommandBottom.Name = "txtCommandBottom"
        Me.txtCommandBottom.ReadOnly = True
        '
        'lblCommandBottomUnit
        '
        resources.ApplyResources(Me.lblCommandBottomUnit, "lblCommandBottomUnit")
        Me.lblCommandBottomUnit.Name = "lblCommandBottomUnit"
        '
        'tlpCommandTop
        '
        Me.tlpCommandTop.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpCommandTop, "tlpCommandTop")
        Me.tlpCommandTop.Controls.Add(Me.txtCommandTop, 0, 1)
        Me.tlpCommandTop.Controls.Add(Me.lblCommandTopUnit, 1, 1)
        Me.tlpCommandTop.Controls.Add(Me.lblCommandTop, 0, 0)
        Me.tlpCommandTop.Name = "tlpCommandTop"
        '
        'txtCommandTop
        '
        resources.ApplyResources(Me.txtCommandTop, "txtCommandTop")
        Me.txtCommandTop.Name = "txtCommandTop"
        Me.txtCommandTop.ReadOnly = True
        '
        'lblCommandTopUnit
        '
        resources.ApplyResources(Me.lblCommandTopUnit, "lblCommandTopUnit")
        Me.lblCommandTopUnit.Name = "lblCommandTopUnit"
        '
        'lblCommandTop
        '
        resources.ApplyResources(Me.lblCommandTop, "lblCommandTop")
        Me.tlpCommandTop.SetColumnSpan(Me.lblCommandTop, 2)
        Me.lblCommandTop.ForeColor = System.Drawing.Color.White
        Me.lblCommandTop.Name = "lblCommandTop"
        '
        'tlpFilter
        '
        Me.tlpFilter.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpFilter, "tlpFilter")
        Me.tlpFilter.Controls.Add(Me.lblFilter, 0, 0)
        Me.tlpFilter.Controls.Add(Me.txtFilter, 0, 1)
        Me.tlpFilter.Controls.Add(Me.lblFilterUnit, 1, 1)
        Me.tlpFilter.Name = "tlpFilter"
        '
        'lblFilter
        '
        resources.ApplyResources(Me.lblFilter, "lblFilter")
        Me.tlpFilter.SetColumnSpan(Me.lblFilter, 2)
        Me.lblFilter.ForeColor = System.Drawing.Color.White
        Me.lblFilter.Name = "lblFilter"
        '
        'txtFilter
        '
        resources.ApplyResources(Me.txtFilter, "txtFilter")
        Me.txtFilter.Name = "txtFilter"
        '
        'lblFilterUnit
        '
        resources.ApplyResources(Me.lblFilterUnit, "lblFilterUnit")
        Me.lblFilterUnit.Name = "lblFilterUnit"
        '
        'tlpScale
        '
        Me.tlpScale.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpScale, "tlpScale")
        Me.tlpScale.Controls.Add(Me.lblScaleUnit, 1, 1)
        Me.tlpScale.Controls.Add(Me.lblScale, 0, 0)
        Me.tlpScale.Controls.Add(Me.txtScale, 0, 1)
        Me.tlpScale.Name = "tlpScale"
        '
        'lblScaleUnit
        '
        resources.ApplyResources(Me.lblScaleUnit, "lblScaleUnit")
        Me.lblScaleUnit.Name = "lblScaleUnit"
        '
        'lblScale
        '
        resources.ApplyResources(Me.lblScale, "lblScale")
        Me.tlpScale.SetColumnSpan(Me.lblScale, 2)
        Me.lblScale.ForeColor = System.Drawing.Color.White
        Me.lblScale.Name = "lblScale"
        '
        'txtScale
        '
        resources.ApplyResources(Me.txtScale, "txtScale")
        Me.txtScale.Name = "txtScale"
        Me.txtScale.Tag = "2"
        '
        'tlpSource
        '
        Me.tlpSource.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpSource, "tlpSource")
        Me.tlpSource.Controls.Add(Me.lblSource, 0, 0)
        Me.tlpSource.Controls.Add(Me.txtSource, 0, 1)
        Me.tlpSource.Name = "tlpSource"
        '
        'lblSource
        '
        resources.ApplyResources(Me.lblSource, "lblSource")
        Me.lblSource.ForeColor = System.Drawing.Color.White
        Me.lblSource.Name = "lblSource"
        '
        'txtSource
        '
        resources.ApplyResources(Me.txtSource, "txtSource")
        Me.txtSource.Name = "txtSource"
        '
        'tlpMode
        '
        Me.tlpMode.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpMode, "tlpMode")
        Me.tlpMode.Controls.Add(Me.cbbMode, 0, 1)
        Me.tlpMode.Controls.Add(Me.lblMode, 0, 0)
        Me.tlpMode.Name = "tlpMode"
        '
        'cbbMode
        '
        resources.ApplyResources(Me.cbbMode, "cbbMode")
        Me.cbbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbMode.FormattingEnabled = True
        Me.cbbMode.Items.AddRange(New Object() {resources.GetString("cbbMode.Items"), resources.GetString("cbbMode.Items1"), resources.GetString("cbbMode.Items2"), resources.GetString("cbbMode.Items3")})
        Me.cbbMode.Name = "cbbMode"
        '
        'lblMode
        '
        resources.ApplyResources(Me.lblMode, "lblMode")
        Me.lblMode.ForeColor = System.Drawing.Color.White
        Me.lblMode.Name = "lblMode"
        '
        'tlpAuxiliaryInput
        '
        Me.tlpAuxiliaryInput.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpAuxiliaryInput, "tlpAuxiliaryInput")
        Me.tlpAuxiliaryInput.Controls.Add(Me.lblAuxiliaryInput, 0, 0)
        Me.tlpAuxiliaryInput.Controls.Add(Me.cbbAuxiliaryInput, 0, 1)
        Me.tlpAuxiliaryInput.Name = "tlpAuxiliaryInput"
        '
        'lblAuxiliaryInput
        '
        resources.ApplyResources(Me.lblAuxiliaryInput, "lblAuxiliaryInput")
        Me.lblAuxiliaryInput.ForeColor = System.Drawing.Color.White
        Me.lblAuxiliaryInput.Name = "lblAuxiliaryInput"
        '
        'cbbAuxiliaryInput
        '
        resources.ApplyResources(Me.cbbAuxiliaryInput, "cbbAuxiliaryInput")
        Me.cbbAuxiliaryInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAuxiliaryInput.FormattingEnabled = True
        Me.cbbAuxiliaryInput.Items.AddRange(New Object() {resources.GetString("cbbAuxiliaryInput.Items"), resources.GetString("cbbAuxiliaryInput.Items1")})
        Me.cbbAuxiliaryInput.Name = "cbbAuxiliaryInput"
        '
        'tlpSignalType
        '
        Me.tlpSignalType.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpSignalType, "tlpSignalType")
        Me.tlpSignalType.Controls.Add(Me.cbbSignalType, 0, 1)
        Me.tlpSignalType.Controls.Add(Me.lblSignalType, 0, 0)
        Me.tlpSignalType.Name = "tlpSignalType"
        '
        'cbbSignalType
        '
        resources.ApplyResources(Me.cbbSignalType, "cbbSignalType")
        Me.cbbSignalType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSignalType.FormattingEnabled = True
        Me.cbbSignalType.Items.AddRange(New Object() {resources.GetString("cbbSignalType.Items"), resources.GetString("cbbSignalType.Items1"), resources.GetString("cbbSignalType.Items2")})
        Me.cbbSignalType.Name = "cbbSignalType"
        '
        'lblSignalType
        '
        resources.ApplyResources(Me.lblSignalType, "lblSignalType")
        Me.lblSignalType.ForeColor = System.Drawing.Color.White
        Me.lblSignalType.Name = "lblSignalType"
        '
        'tlpDeadBand
        '
        Me.tlpDeadBand.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpDeadBand, "tlpDeadBand")
        Me.tlpDeadBand.Controls.Add(Me.tlpBottom, 0, 1)
        Me.tlpDeadBand.Controls.Add(Me.lblDeadBand, 0, 0)
        Me.tlpDeadBand.Name = "tlpDeadBand"
        '
        'tlpBottom
        '
        resources.ApplyResources(Me.tlpBottom, "tlpBottom")
        Me.tlpBottom.Controls.Add(Me.lblDeadBandUnit, 1, 0)
        Me.tlpBottom.Controls.Add(Me.txtDeadBand, 0, 0)
        Me.tlpBottom.Name = "tlpBottom"
        '
        'lblDeadBandUnit
        '
        resources.ApplyResources(Me.lblDeadBandUnit, "lblDeadBandUnit")
        Me.lblDeadBandUnit.Name = "lblDeadBandUnit"
        '
        'txtDeadBand
        '
        resources.ApplyResources(Me.txtDeadBand, "txtDeadBand")
        Me.txtDeadBand.Name = "txtDeadBand"
        '
        'lblDeadBand
        '
        resources.ApplyResources(Me.lblDeadBand, "lblDeadBand")
        Me.lblDeadBand.ForeColor = System.Drawing.Color.White
        Me.lblDeadBand.Name = "lblDeadBand"
        '
        'SettingAC
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpVZ)
        Me.Controls.Add(Me.tlpIPEFF)
        Me.Controls.Add(Me.tlpEncoderEmulator)
        Me.Controls.Add(Me.tlpEncoder)
        Me.Controls.Add(Me.gbMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingAC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tlpVZ.ResumeLayout(False)
        Me.tlpVZ.PerformLayout()
        Me.tlpIPEFF.ResumeLayout(False)
        Me.tlpIPEFF.PerformLayout()
        Me.tlpEncoderEmulator.ResumeLayout(False)
        Me.tlpEncoderEmulator.PerformLayout()
        Me.tlpEncoder.ResumeLayout(False)
        Me.tlpEncoder.PerformLayout()
        Me.gbMain.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlRatio.ResumeLayout(False)
        Me.tlpRatio.ResumeLayout(False)
        Me.tlpRatio.PerformLayout()
        Me.gbAnalogOffset.ResumeLayout(False)
        Me.gbAnalogOffset.PerformLayout()
        Me.tlpCommandBottom.ResumeLayout(False)
        Me.tlpCommandBottom.PerformLayout()
        Me.tlpCommandTop.ResumeLayout(False)
        Me.tlpCommandTop.PerformLayout()
        Me.tlpFilter.ResumeLayout(False)
        Me.tlpFilter.PerformLayout()
        Me.tlpScale.ResumeLayout(False)
        Me.tlpScale.PerformLayout()
        Me.tlpSource.ResumeLayout(False)
        Me.tlpSource.PerformLayout()
        Me.tlpMode.ResumeLayout(False)
        Me.tlpMode.PerformLayout()
        Me.tlpAuxiliaryInput.ResumeLayout(False)
        Me.tlpAuxiliaryInput.PerformLayout()
        Me.tlpSignalType.ResumeLayout(False)
        Me.tlpSignalType.PerformLayout()
        Me.tlpDeadBand.ResumeLayout(False)
        Me.tlpDeadBand.PerformLayout()
        Me.tlpBottom.ResumeLayout(False)
        Me.tlpBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpVZ As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblVZC As System.Windows.Forms.Label
    Friend WithEvents lblThreshold As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents txtThreshold As System.Windows.Forms.TextBox
    Friend WithEvents txtPeriod As System.Windows.Forms.TextBox
    Friend WithEvents tlpIPEFF As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblIPEFF As System.Windows.Forms.Label
    Friend WithEvents txtIPEFF As System.Windows.Forms.TextBox
    Friend WithEvents tlpEncoderEmulator As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtMultiplier As System.Windows.Forms.TextBox
    Friend WithEvents txtDivisor As System.Windows.Forms.TextBox
    Friend WithEvents lblMultiplier As System.Windows.Forms.Label
    Friend WithEvents lblDivisor As System.Windows.Forms.Label
    Friend WithEvents tlpEncoder As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtEncAuxPos As System.Windows.Forms.TextBox
    Friend WithEvents cbbEOS As System.Windows.Forms.ComboBox
    Friend WithEvents lblEncAuxPos As System.Windows.Forms.Label
    Friend WithEvents lblEOS As System.Windows.Forms.Label
    Friend WithEvents lblAERM As System.Windows.Forms.Label
    Friend WithEvents cbbAERM As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmpty As System.Windows.Forms.Label
    Friend WithEvents btnEncAuxPosSet As System.Windows.Forms.Button
    Friend WithEvents gbMain As System.Windows.Forms.GroupBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents gbAnalogOffset As System.Windows.Forms.GroupBox
    Friend WithEvents lblOffsetValue As System.Windows.Forms.Label
    Friend WithEvents txtOffsetValue As System.Windows.Forms.TextBox
    Friend WithEvents btnAdjustment As System.Windows.Forms.Button
    Friend WithEvents tlpCommandBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCommandBottom As System.Windows.Forms.Label
    Friend WithEvents txtCommandBottom As System.Windows.Forms.TextBox
    Friend WithEvents lblCommandBottomUnit As System.Windows.Forms.Label
    Friend WithEvents tlpCommandTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCommandTop As System.Windows.Forms.TextBox
    Friend WithEvents lblCommandTopUnit As System.Windows.Forms.Label
    Friend WithEvents lblCommandTop As System.Windows.Forms.Label
    Friend WithEvents tlpFilter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents lblFilterUnit As System.Windows.Forms.Label
    Friend WithEvents tlpScale As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblScaleUnit As System.Windows.Forms.Label
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents txtScale As System.Windows.Forms.TextBox
    Friend WithEvents tlpRatio As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDenominator As System.Windows.Forms.TextBox
    Friend WithEvents txtNumerator As System.Windows.Forms.TextBox
    Friend WithEvents lblRatio As System.Windows.Forms.Label
    Friend WithEvents tlpSource As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents tlpMode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbbMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents tlpAuxiliaryInput As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAuxiliaryInput As System.Windows.Forms.Label
    Friend WithEvents cbbAuxiliaryInput As System.Windows.Forms.ComboBox
    Friend WithEvents tlpSignalType As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbbSignalType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSignalType As System.Windows.Forms.Label
    Friend WithEvents tlpDeadBand As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDeadBandUnit As System.Windows.Forms.Label
    Friend WithEvents txtDeadBand As System.Windows.Forms.TextBox
    Friend WithEvents lblDeadBand As System.Windows.Forms.Label
    Friend WithEvents pnlRatio As System.Windows.Forms.Panel
    Friend WithEvents cbbRatioChoose As System.Windows.Forms.ComboBox
End Class
