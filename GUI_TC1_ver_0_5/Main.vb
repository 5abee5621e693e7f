Imports ComLib

''' <summary>
''' The main window: an MDI container whose tree opens one page at a time, with the file, flash,
''' motor, Scope and firmware commands on its tool strip.
''' </summary>
Public Class Main

#Region "Members"
    ''' <summary>
    ''' What the motor is doing for the tool pages. TuneCurrent tests CurrentTune to CurrentTrace as a
    ''' range, TuneVelocity tests 6 to 8 (VelocityTune to VelocityTrace) and ROMTrace to AutoTune, so
    ''' those members keep these values and Rest stays 0, outside both ranges.
    ''' </summary>
    Public Enum MotorRunningMode
        Rest = 0
        CurrentTune = 1
        CurrentBode = 2
        CurrentTrace = 3
        PhaseFind = 4
        ROMTrace = 5
        VelocityTune = 6
        VelocityBode = 7
        VelocityTrace = 8
        AutoTune = 9
        PositionTrace
        TrialRunRepeating
        CoggingTest
        AutoPhasing
    End Enum

    ''' <summary>
    ''' Shared, so pages reach the same value from any thread.
    ''' </summary>
    Public Shared Property CurrentRunningMode As MotorRunningMode = MotorRunningMode.Rest

    Public Const WarningStr_MotorOffTryAgain As String = "The motor is on. Turn the motor off and try again."
    Public Const WarningStr_QuitActionGoTabpage As String = "A test is running. Leave this tab and cancel the test?"

    ''' <summary>
    ''' Name of the page shown in the MDI area, the same as its form's name.
    ''' </summary>
    Public currentForm As String = ""

    ''' <summary>
    ''' False just before Save to Flash is written, True once the drive has answered it.
    ''' </summary>
    Public Event SavingToFlash(ByVal enabled As Boolean)
    ''' <summary>
    ''' Raised on the UI thread when the motor goes off (status word bit 2 cleared, or the link lost).
    ''' </summary>
    Public Event MotorOffEvent()

    ''' <summary>
    ''' Subscribed in Load, not in the constructor: default instances are per thread, and one made on a
    ''' worker thread must not receive the agent's events.
    ''' </summary>
    Private agent As RS232Agent = RS232Agent.Instance
    Private motorOn As Boolean = False
#End Region

#Region "Form"
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler ModuleReadOnlyData.ReceivingErrMsg, AddressOf ReceivingErrMsg
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        AddHandler agent.StatusChanged, AddressOf agent_StatusChanged
        AddHandler agent.WriteOK, AddressOf agent_WriteOK
        AddHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        ' The error handler starts now, so it sees the first connect (fault polling, motor off on fault).
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ModuleErrorHandler).TypeHandle)
        trvLeft.ExpandAll()
        ' Communication is the only page that opens the port, so it comes first.
        SelectForm("Communication", True)
    End Sub

    Private Sub Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The language is restored once a page is active, since changing it relocalizes
        ' ActiveMdiChild.
        Preference.ChangeLanguage()
    End Sub

    Private Sub Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler ModuleReadOnlyData.ReceivingErrMsg, AddressOf ReceivingErrMsg
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        RemoveHandler agent.StatusChanged, AddressOf agent_StatusChanged
        RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
        RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
    End Sub

    Private Sub trvLeft_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvLeft.NodeMouseClick
        ' "Setting" and "Tune" only group their pages.
        If e.Node.Nodes.Count = 0 Then SelectForm(e.Node.Name, True)
    End Sub
#End Region

#Region "Pages"
    ''' <summary>
    ''' Shows the default instance of the form called name. With flag True it becomes the current
    ''' MDI page: the page left is DeActivated, a page set up for the first time is Initialized, and
    ''' the page shown is ReActivated. "" shows the current page again. With flag False (the Wizard)
    ''' the form floats over Main, modeless, and the current page stays.
    ''' </summary>
    Public Sub SelectForm(ByVal name As String, ByVal flag As Boolean)
        If name = "" Then name = currentForm
        If name = "" Then Return
        Dim frm As Form = CType(My.Forms.GetType().GetProperty(name).GetValue(My.Forms, Nothing), Form)

        If Not flag Then
            If Not frm.Visible Then frm.Show(Me)
            Return
        End If

        If name <> currentForm Then PageActivate(False)
        ' Mono raises the page's Activated inside Show and Activate as well; PageActivate(True) is its one load.
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Dim key As Reflection.FieldInfo = If(GetType(Form).GetField("ActivatedEvent", flags), GetType(Form).GetField("EVENT_ACTIVATED", flags))
        Dim events As ComponentModel.EventHandlerList = CType(GetType(ComponentModel.Component).GetProperty("Events", flags).GetValue(frm, Nothing), ComponentModel.EventHandlerList)
        Dim activated As EventHandler = CType(events(key.GetValue(Nothing)), EventHandler)
        RemoveHandler frm.Activated, activated
        If frm.MdiParent Is Nothing Then
            frm.MdiParent = Me
            frm.FormBorderStyle = FormBorderStyle.None
            frm.Dock = DockStyle.Fill
            frm.Show()
            If TypeOf frm Is IActivate Then CType(frm, IActivate).Initialize()
        Else
            frm.Show()
        End If
        ' BringToFront as well: Mono leaves the z-order alone on Activate while Main is hidden.
        frm.BringToFront()
        frm.Activate()
        AddHandler frm.Activated, activated
        frm.PerformLayout()
        currentForm = name
        PageActivate(True)
    End Sub

    ''' <summary>
    ''' Pauses the current page, and the wizard's highlight, while a dialog over the wizard is open.
    ''' </summary>
    Public Sub DeActivateForm()
        PageActivate(False)
        If WizardOpen() Then Wizard.PauseHighLight(False)
    End Sub

    Public Sub ReActivateForm()
        PageActivate(True)
        If WizardOpen() Then Wizard.PauseHighLight(True)
    End Sub

    ''' <summary>
    ''' ReActivate (True) or DeActivate (False) on the current page, if it is an IActivate page.
    ''' </summary>
    Private Sub PageActivate(ByVal active As Boolean)
        If currentForm = "" Then Return
        Dim page As IActivate = TryCast(My.Forms.GetType().GetProperty(currentForm).GetValue(My.Forms, Nothing), IActivate)
        If page Is Nothing Then Return
        If active Then page.ReActivate() Else page.DeActivate()
    End Sub

    Private Function WizardOpen() As Boolean
        Return Application.OpenForms.OfType(Of Wizard)().Any()
    End Function

    ''' <summary>
    ''' After a preview file loads: opens the whole tree and reads the current page again.
    ''' </summary>
    Public Sub updateTreeNode()
        trvLeft.ExpandAll()
        PageActivate(True)
    End Sub

    ''' <summary>
    ''' True while the pages show a loaded .cfg file instead of a drive.
    ''' </summary>
    Public ReadOnly Property IsPreview As Boolean
        Get
            Return chkPreview.Checked
        End Get
    End Property

    ''' <summary>
    ''' Preview and a serial connection exclude each other. Leaving preview drops the file's values,
    ''' so the pages read the drive again.
    ''' </summary>
    Private Sub chkPreview_CheckedChanged(sender As Object, e As EventArgs) Handles chkPreview.CheckedChanged
        Communication.EnabledRS2323Page(Not chkPreview.Checked)
        If Not chkPreview.Checked Then ModuleOfflineReader.clearOfflineDic()
    End Sub
#End Region

#Region "Connection and motor status"
    ''' <summary>
    ''' Re-syncs Main and the Communication page with the connection, e.g. after Scope closes.
    ''' </summary>
    Public Sub Main_CheckStatus()
        Communication.Commutation_CheckStatus()
        agent_StatusChanged(agent.IsConnected, False)
    End Sub

    Private Sub agent_StatusChanged(ByVal isConnected As Boolean, ByVal manualClose As Boolean)
        If InvokeRequired Then
            BeginInvoke(New Action(Of Boolean, Boolean)(AddressOf agent_StatusChanged), isConnected, manualClose)
            Return
        End If
        tsslConnection.Image = If(isConnected, My.Resources.greenLight, My.Resources.redLight)
        tsslConnection.Text = If(isConnected, "Connected", "Disconnected")
        tsbLoadFile.Enabled = isConnected
        tsddbSave.Enabled = isConnected
        If Not isConnected AndAlso motorOn Then MotorStatusChanged(False)
    End Sub

    ''' <summary>
    ''' Runs for every heartbeat packet; only a change of status word bit 2 (motor on) goes on to the
    ''' UI thread.
    ''' </summary>
    Private Sub HeartBeatHandler(ByVal data As ModuleHeartBeat.HbData)
        Dim isOn As Boolean = GetBit(data.STW, 2)
        If isOn = motorOn Then Return
        motorOn = isOn
        BeginInvoke(New Action(Of Boolean)(AddressOf MotorStatusChanged), isOn)
    End Sub

    Private Sub MotorStatusChanged(ByVal isOn As Boolean)
        motorOn = isOn
        tsslMotor.Image = If(isOn, My.Resources.ExcuteOn, My.Resources.ExcuteOff)
        tsslMotor.Text = If(isOn, "Motor On", "Motor Off")
        If Not isOn Then RaiseEvent MotorOffEvent()
    End Sub

    Private Sub tsbMotorOff_Click(sender As Object, e As EventArgs) Handles tsbMotorOff.Click
        ModuleMotorControl.MotorOff()
    End Sub

    Private Sub ReceivingErrMsg(ByVal str As String)
        ShowWarning(Me, str, True, "Warning")
    End Sub
#End Region

#Region "Files and flash"
    Private Sub tsbLoadFile_Click(sender As Object, e As EventArgs) Handles tsbLoadFile.Click
        Using opf As New OpenFileDialog()
        opf.Filter = "cfg files (*.cfg)|*.cfg"
        opf.RestoreDirectory = True
        If opf.ShowDialog() = DialogResult.OK Then
            AddHandler ModuleFileIO.IOProgress, AddressOf IOProgressHandler
            AddHandler ModuleFileIO.IOCancel, AddressOf IOCancelHandler
            ShowProgress(Me, "Loading From File")
            ModuleFileIO.LoadFromFile(opf.FileName)
        End If
        End Using
    End Sub

    Private Sub tsmiSaveToFile_Click(sender As Object, e As EventArgs) Handles tsmiSaveToFile.Click
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "cfg files (*.cfg)|*.cfg"
        sfd.RestoreDirectory = True
        If sfd.ShowDialog() = DialogResult.OK Then
            AddHandler ModuleFileIO.IOProgress, AddressOf IOProgressHandler
            AddHandler ModuleFileIO.IOCancel, AddressOf IOCancelHandler
            ShowProgress(Me, "Saving To File")
            ModuleFileIO.SaveToFile(sfd.FileName)
        End If
    End Sub

    ''' <summary>
    ''' The load and the save report here; at 100 the progress dialog closes and the page is read
    ''' again, and after a load an open wizard reloads its steps.
    ''' </summary>
    Private Sub IOProgressHandler(ByVal progress As Integer, ByVal op As ModuleFileIO.IOOperation)
        UpdateProgress(Me, progress)
        If progress < 100 Then Return
        If InvokeRequired Then
            BeginInvoke(New Action(Of Integer, ModuleFileIO.IOOperation)(AddressOf IOProgressHandler), progress, op)
            Return
        End If
        IOCancelHandler()
        PageActivate(True)
        If op = ModuleFileIO.IOOperation.LoadFromFile AndAlso WizardOpen() Then Wizard.WizardReload()
    End Sub

    Private Sub IOCancelHandler()
        RemoveHandler ModuleFileIO.IOProgress, AddressOf IOProgressHandler
        RemoveHandler ModuleFileIO.IOCancel, AddressOf IOCancelHandler
        CloseProgress(Me)
    End Sub

    ''' <summary>
    ''' Writes "save" to SaveParam; pages that poll the drive stop until it has answered.
    ''' </summary>
    Private Sub tsmiSaveToFlash_Click(sender As Object, e As EventArgs) Handles tsmiSaveToFlash.Click
        RaiseEvent SavingToFlash(False)
        agent.Write(ODList.SaveParam, 1702257011, False)
    End Sub

    Private Sub agent_WriteOK(ByVal index As ODList)
        If index = ODList.SaveParam Then BeginInvoke(New Action(AddressOf SavedToFlash))
    End Sub

    Private Sub agent_ErrorMessage(ByVal index As ODList, ByVal msg As String)
        If index = ODList.SaveParam Then BeginInvoke(New Action(AddressOf SavedToFlash))
    End Sub

    ''' <summary>
    ''' Saving to flash is the wizard's last step, so it closes the wizard.
    ''' </summary>
    Private Sub SavedToFlash()
        RaiseEvent SavingToFlash(True)
        If WizardOpen() Then Wizard.CloseWizard()
    End Sub
#End Region

#Region "Scope and firmware update"
    ''' <summary>
    ''' Main hides while Scope is open; Scope shows it again when it closes.
    ''' </summary>
    Private Sub tsbScope_Click(sender As Object, e As EventArgs) Handles tsbScope.Click
        PageActivate(False)
        Hide()
        Scope.Show()
    End Sub

    ''' <summary>
    ''' The bootloader talks on the drive's port itself, so the link is closed first; BLClient
    ''' shows Main on Communication when it closes.
    ''' </summary>
    Private Sub tsbBLClient_Click(sender As Object, e As EventArgs) Handles tsbBLClient.Click
        If agent.IsConnected Then agent.Close(True)
        PageActivate(False)
        Hide()
        BLClient.Show()
    End Sub
#End Region

End Class
