<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Script_IL_Editor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Script_IL_Editor))
        Me.TabC_Program = New System.Windows.Forms.TabControl()
        Me.ToolStrip_ScriptControl = New System.Windows.Forms.ToolStrip()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveScript = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAddScript = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRun = New System.Windows.Forms.ToolStripButton()
        Me.tsbPause = New System.Windows.Forms.ToolStripButton()
        Me.tsbStop = New System.Windows.Forms.ToolStripButton()
        Me.tsbStep = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCompiler = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveToFLASH = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewer = New System.Windows.Forms.ToolStripButton()
        Me.tsbLoad = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstFileName = New System.Windows.Forms.ToolStripTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbLogM = New System.Windows.Forms.TextBox()
        Me.OpenFileDia = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDia = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip_ScriptControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabC_Program
        '
        Me.TabC_Program.Location = New System.Drawing.Point(16, 49)
        Me.TabC_Program.Name = "TabC_Program"
        Me.TabC_Program.SelectedIndex = 0
        Me.TabC_Program.Size = New System.Drawing.Size(648, 307)
        Me.TabC_Program.TabIndex = 6
        '
        'ToolStrip_ScriptControl
        '
        Me.ToolStrip_ScriptControl.AutoSize = False
        Me.ToolStrip_ScriptControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip_ScriptControl.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip_ScriptControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExport, Me.tsbImport, Me.tsbSaveScript, Me.tsbNewScript, Me.ToolStripSeparator3, Me.tsbAddScript, Me.tsbDeleteScript, Me.ToolStripSeparator1, Me.tsbRun, Me.tsbPause, Me.tsbStop, Me.tsbStep, Me.ToolStripSeparator4, Me.tsbCompiler, Me.tsbSaveToFLASH, Me.ToolStripSeparator2, Me.tsbViewer, Me.tsbLoad, Me.ToolStripSeparator5, Me.tstFileName})
        Me.ToolStrip_ScriptControl.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_ScriptControl.Name = "ToolStrip_ScriptControl"
        Me.ToolStrip_ScriptControl.Size = New System.Drawing.Size(834, 46)
        Me.ToolStrip_ScriptControl.TabIndex = 7
        Me.ToolStrip_ScriptControl.Text = "ToolStrip1"
        '
        'tsbExport
        '
        Me.tsbExport.BackColor = System.Drawing.Color.Transparent
        Me.tsbExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExport.Image = CType(resources.GetObject("tsbExport.Image"), System.Drawing.Image)
        Me.tsbExport.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(36, 43)
        Me.tsbExport.Tag = "Export"
        Me.tsbExport.Text = "Export"
        '
        'tsbImport
        '
        Me.tsbImport.BackColor = System.Drawing.Color.Transparent
        Me.tsbImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImport.Image = CType(resources.GetObject("tsbImport.Image"), System.Drawing.Image)
        Me.tsbImport.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(36, 43)
        Me.tsbImport.Tag = "Import"
        Me.tsbImport.Text = "Import"
        '
        'tsbSaveScript
        '
        Me.tsbSaveScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveScript.Image = CType(resources.GetObject("tsbSaveScript.Image"), System.Drawing.Image)
        Me.tsbSaveScript.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbSaveScript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveScript.Name = "tsbSaveScript"
        Me.tsbSaveScript.Size = New System.Drawing.Size(36, 43)
        Me.tsbSaveScript.Tag = "Save"
        Me.tsbSaveScript.Text = "Save"
        '
        'tsbNewScript
        '
        Me.tsbNewScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewScript.Image = CType(resources.GetObject("tsbNewScript.Image"), System.Drawing.Image)
        Me.tsbNewScript.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbNewScript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewScript.Name = "tsbNewScript"
        Me.tsbNewScript.Size = New System.Drawing.Size(36, 43)
        Me.tsbNewScript.Tag = "News"
        Me.tsbNewScript.Text = "News"
        Me.tsbNewScript.ToolTipText = "New"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 46)
        '
        'tsbAddScript
        '
        Me.tsbAddScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddScript.Image = CType(resources.GetObject("tsbAddScript.Image"), System.Drawing.Image)
        Me.tsbAddScript.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbAddScript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddScript.Name = "tsbAddScript"
        Me.tsbAddScript.Size = New System.Drawing.Size(36, 43)
        Me.tsbAddScript.Text = "Add a new script"
        '
        'tsbDeleteScript
        '
        Me.tsbDeleteScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteScript.Image = CType(resources.GetObject("tsbDeleteScript.Image"), System.Drawing.Image)
        Me.tsbDeleteScript.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbDeleteScript.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteScript.Name = "tsbDeleteScript"
        Me.tsbDeleteScript.Size = New System.Drawing.Size(36, 43)
        Me.tsbDeleteScript.Text = "Delete script"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 46)
        '
        'tsbRun
        '
        Me.tsbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRun.Image = CType(resources.GetObject("tsbRun.Image"), System.Drawing.Image)
        Me.tsbRun.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRun.Name = "tsbRun"
        Me.tsbRun.Size = New System.Drawing.Size(36, 43)
        Me.tsbRun.Text = "Run"
        '
        'tsbPause
        '
        Me.tsbPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPause.Image = CType(resources.GetObject("tsbPause.Image"), System.Drawing.Image)
        Me.tsbPause.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPause.Name = "tsbPause"
        Me.tsbPause.Size = New System.Drawing.Size(36, 43)
        Me.tsbPause.Text = "ToolStripButton1"
        Me.tsbPause.ToolTipText = "Pause"
        '
        'tsbStop
        '
        Me.tsbStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStop.Image = CType(resources.GetObject("tsbStop.Image"), System.Drawing.Image)
        Me.tsbStop.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStop.Name = "tsbStop"
        Me.tsbStop.Size = New System.Drawing.Size(36, 43)
        Me.tsbStop.Tag = "Stop"
        Me.tsbStop.Text = "Stop"
        '
        'tsbStep
        '
        Me.tsbStep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStep.Image = CType(resources.GetObject("tsbStep.Image"), System.Drawing.Image)
        Me.tsbStep.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbStep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStep.Name = "tsbStep"
        Me.tsbStep.Size = New System.Drawing.Size(36, 43)
        Me.tsbStep.Tag = "Step by Step"
        Me.tsbStep.Text = "Step by Step"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 46)
        '
        'tsbCompiler
        '
        Me.tsbCompiler.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCompiler.Image = CType(resources.GetObject("tsbCompiler.Image"), System.Drawing.Image)
        Me.tsbCompiler.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbCompiler.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCompiler.Name = "tsbCompiler"
        Me.tsbCompiler.Size = New System.Drawing.Size(36, 43)
        Me.tsbCompiler.Tag = "Compiler"
        Me.tsbCompiler.Text = "Compiler"
        '
        'tsbSaveToFLASH
        '
        Me.tsbSaveToFLASH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveToFLASH.Image = CType(resources.GetObject("tsbSaveToFLASH.Image"), System.Drawing.Image)
        Me.tsbSaveToFLASH.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbSaveToFLASH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveToFLASH.Name = "tsbSaveToFLASH"
        Me.tsbSaveToFLASH.Size = New System.Drawing.Size(36, 43)
        Me.tsbSaveToFLASH.Tag = "To FLASH"
        Me.tsbSaveToFLASH.Text = "To FLASH"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 46)
        '
        'tsbViewer
        '
        Me.tsbViewer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewer.Image = CType(resources.GetObject("tsbViewer.Image"), System.Drawing.Image)
        Me.tsbViewer.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbViewer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewer.Name = "tsbViewer"
        Me.tsbViewer.Size = New System.Drawing.Size(36, 43)
        Me.tsbViewer.Tag = "Register Viewer"
        Me.tsbViewer.Text = "Register Viewer"
        '
        'tsbLoad
        '
        Me.tsbLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLoad.Image = CType(resources.GetObject("tsbLoad.Image"), System.Drawing.Image)
        Me.tsbLoad.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLoad.Name = "tsbLoad"
        Me.tsbLoad.Size = New System.Drawing.Size(36, 43)
        Me.tsbLoad.Tag = "FLASH Code"
        Me.tsbLoad.Text = "FLASH Code"
        Me.tsbLoad.ToolTipText = "Load FLASH Code"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 46)
        '
        'tstFileName
        '
        Me.tstFileName.Name = "tstFileName"
        Me.tstFileName.Size = New System.Drawing.Size(120, 46)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(20, 359)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 19)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Output"
        '
        'tbLogM
        '
        Me.tbLogM.Enabled = False
        Me.tbLogM.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLogM.Location = New System.Drawing.Point(16, 383)
        Me.tbLogM.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tbLogM.Multiline = True
        Me.tbLogM.Name = "tbLogM"
        Me.tbLogM.ReadOnly = True
        Me.tbLogM.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbLogM.Size = New System.Drawing.Size(648, 123)
        Me.tbLogM.TabIndex = 9
        '
        'OpenFileDia
        '
        Me.OpenFileDia.FileName = "OpenFileDialog1"
        '
        'Script_IL_Editor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(834, 513)
        Me.Controls.Add(Me.tbLogM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip_ScriptControl)
        Me.Controls.Add(Me.TabC_Program)
        Me.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Script_IL_Editor"
        Me.Text = "Script_IL_Editor"
        Me.ToolStrip_ScriptControl.ResumeLayout(False)
        Me.ToolStrip_ScriptControl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabC_Program As System.Windows.Forms.TabControl
    Friend WithEvents ToolStrip_ScriptControl As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveScript As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNewScript As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAddScript As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteScript As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbStep As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCompiler As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveToFLASH As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbViewer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstFileName As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbLogM As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDia As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDia As System.Windows.Forms.SaveFileDialog
End Class
