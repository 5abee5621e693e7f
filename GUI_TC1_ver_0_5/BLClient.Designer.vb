<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BLClient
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BLClient))
        Me.TBconsole = New System.Windows.Forms.RichTextBox()
        Me.COMList = New System.Windows.Forms.ComboBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.FWFilePath = New System.Windows.Forms.TextBox()
        Me.OpenChooseFile = New System.Windows.Forms.Button()
        Me.btnScanPort = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblCntDeviceName = New System.Windows.Forms.Label()
        Me.lblCntHwVerStr = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFileDeviceName = New System.Windows.Forms.Label()
        Me.lblFileHwVerStr = New System.Windows.Forms.Label()
        Me.ifdBLClient = New System.Windows.Forms.OpenFileDialog()
        Me.bgwBLClient = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'TBconsole
        '
        resources.ApplyResources(Me.TBconsole, "TBconsole")
        Me.TBconsole.AutoWordSelection = True
        Me.TBconsole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBconsole.Cursor = System.Windows.Forms.Cursors.Default
        Me.TBconsole.Name = "TBconsole"
        Me.TBconsole.ReadOnly = True
        Me.TBconsole.ShortcutsEnabled = False
        '
        'COMList
        '
        resources.ApplyResources(Me.COMList, "COMList")
        Me.COMList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COMList.FormattingEnabled = True
        Me.COMList.Name = "COMList"
        '
        'btnStart
        '
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.Name = "btnStart"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'FWFilePath
        '
        resources.ApplyResources(Me.FWFilePath, "FWFilePath")
        Me.FWFilePath.Name = "FWFilePath"
        Me.FWFilePath.ReadOnly = True
        '
        'OpenChooseFile
        '
        resources.ApplyResources(Me.OpenChooseFile, "OpenChooseFile")
        Me.OpenChooseFile.Name = "OpenChooseFile"
        Me.OpenChooseFile.UseVisualStyleBackColor = True
        '
        'btnScanPort
        '
        resources.ApplyResources(Me.btnScanPort, "btnScanPort")
        Me.btnScanPort.Name = "btnScanPort"
        Me.btnScanPort.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'lblCntDeviceName
        '
        resources.ApplyResources(Me.lblCntDeviceName, "lblCntDeviceName")
        Me.lblCntDeviceName.Name = "lblCntDeviceName"
        '
        'lblCntHwVerStr
        '
        resources.ApplyResources(Me.lblCntHwVerStr, "lblCntHwVerStr")
        Me.lblCntHwVerStr.Name = "lblCntHwVerStr"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblFileDeviceName
        '
        resources.ApplyResources(Me.lblFileDeviceName, "lblFileDeviceName")
        Me.lblFileDeviceName.Name = "lblFileDeviceName"
        '
        'lblFileHwVerStr
        '
        resources.ApplyResources(Me.lblFileHwVerStr, "lblFileHwVerStr")
        Me.lblFileHwVerStr.Name = "lblFileHwVerStr"
        '
        'ifdBLClient
        '
        Me.ifdBLClient.FileName = "firmware.xml"
        resources.ApplyResources(Me.ifdBLClient, "ifdBLClient")
        '
        'bgwBLClient
        '
        Me.bgwBLClient.WorkerReportsProgress = True
        '
        'BLClient
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblFileHwVerStr)
        Me.Controls.Add(Me.lblFileDeviceName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCntHwVerStr)
        Me.Controls.Add(Me.lblCntDeviceName)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnScanPort)
        Me.Controls.Add(Me.OpenChooseFile)
        Me.Controls.Add(Me.FWFilePath)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.COMList)
        Me.Controls.Add(Me.TBconsole)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BLClient"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TBconsole As System.Windows.Forms.RichTextBox
    Friend WithEvents COMList As System.Windows.Forms.ComboBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents FWFilePath As System.Windows.Forms.TextBox
    Friend WithEvents OpenChooseFile As System.Windows.Forms.Button
    Friend WithEvents btnScanPort As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCntDeviceName As System.Windows.Forms.Label
    Friend WithEvents lblCntHwVerStr As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFileDeviceName As System.Windows.Forms.Label
    Friend WithEvents lblFileHwVerStr As System.Windows.Forms.Label
    Friend WithEvents ifdBLClient As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bgwBLClient As System.ComponentModel.BackgroundWorker
End Class
