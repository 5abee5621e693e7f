' Lets the user pick a serial port and baud rate, open or close the shared RS232Agent link, and
' load a .cfg file for preview. Connect and disconnect only disable the buttons and call the
' agent; the agent's StatusChanged event re-enables them, locks or unlocks port settings, hooks
' the thread-exception logger, and requests or clears read-only data along with heartbeat attach
' or detach. Agent data, write, segment and error events are logged through DBG only while the
' form is visible. File loading subscribes to ModuleFileIO progress and cancel events, and either
' handler unsubscribes both when it finishes.
Imports ComLib
Imports System.Threading

Public Class Communication
    '///////////////////////////////////////////////////////////////////////////////
    '//    Constants
    '///////////////////////////////////////////////////////////////////////////////  
    Private Const TARGET_COM As String = "COM5"

    '///////////////////////////////////////////////////////////////////////////////
    '//    Members
    '///////////////////////////////////////////////////////////////////////////////
    Private WithEvents agent As RS232Agent = RS232Agent.Instance
    Private WithEvents currentDomain As AppDomain = AppDomain.CurrentDomain
    ''' <summary>
    ''' Signalled on every status change, but nothing in this class waits on it.
    ''' </summary>
    Private statusChangedEvent As New AutoResetEvent(False)

    '///////////////////////////////////////////////////////////////////////////////
    '//    Constructor & Destructor
    '///////////////////////////////////////////////////////////////////////////////
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '///////////////////////////////////////////////////////////////////////////////
    '//    Methods    -    Private
    '///////////////////////////////////////////////////////////////////////////////
    Private Sub Communication_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FindString returns -1 when no entry starts with the text, which leaves the baud box with
        ' no selection.
        cbbBaud.SelectedIndex = cbbBaud.FindString("115200")

        btnSearchPort_Click(btnSearchPort, Nothing)
        ' FindString matches by prefix and ignores case, so a port such as "COM50" would also
        ' match "COM5" if it were listed first.
        cbbPort.SelectedIndex = cbbPort.FindString(TARGET_COM)
        If cbbPort.SelectedIndex = -1 Then
            ' Combobox the selected one to the first one if specific port is not available 
            If cbbPort.Items.Count > 0 Then
                cbbPort.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub btnSearchPort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchPort.Click
        ' Rebinding replaces the whole list. With no ports, cbbPort.Text stays empty, and
        ' btnConnect_Click then ignores the request.
        Dim ports As String() = COM_SerialPort.AvailableNames
        cbbPort.DataSource = ports
        If ports.Count > 0 Then
            cbbPort.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        ' Check 1: No port selected, then deny this request
        If String.IsNullOrEmpty(cbbPort.Text) Then
            Return
        End If

        ' Both buttons stay disabled until agent_StatusChanged reports the result, so a second
        ' open cannot be started while one is pending.
        ControlEnabled(btnConnect, False)
        ControlEnabled(btnDisconnect, False)

        ' CType throws if the baud text is not a whole number that fits UInt32.
        agent.Open(cbbPort.Text, CType(cbbBaud.Text, UInt32))
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click

        ControlEnabled(btnDisconnect, False)
        ControlEnabled(btnConnect, False)
        agent.Close(True)
    End Sub

    Private Sub agent_StatusChanged(ByVal isConnected As Boolean, ByVal manualClose As Boolean) Handles agent.StatusChanged
        statusChangedEvent.Set()

        StopRecording(500)

        If isConnected Then
            ' Removing before adding keeps exactly one subscription, even when a connected status
            ' is reported repeatedly, for example through Commutation_CheckStatus.
            RemoveHandler System.Windows.Forms.Application.ThreadException, AddressOf Application_ThreadException
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf Application_ThreadException

            ControlBringToFront(btnDisconnect)
            ControlEnabled(btnDisconnect, True)
        Else
            RemoveHandler System.Windows.Forms.Application.ThreadException, AddressOf Application_ThreadException

            ControlBringToFront(btnConnect)
            ControlEnabled(btnConnect, True)
        End If

        ' Update the status of form controls according to 'isConnected'
        ControlEnabled(btnSearchPort, Not isConnected)
        ControlEnabled(cbbBaud, Not isConnected)
        ControlEnabled(cbbPort, Not isConnected)
        ControlEnabled(chkPreviewEnable, Not isConnected)
        ControlEnabled(btnPreviewLoadFile, Not isConnected)

        If isConnected Then
            Dim currentForm As Communication = Me
            ' The heartbeat attach is passed as a callback to RequestData, and the detach below is
            ' passed to ClearData in the same way.
            ModuleReadOnlyData.RequestData(currentForm, Sub() ModuleHeartBeat.AttachHeartBeat())
        Else
            ModuleReadOnlyData.ClearData(Sub() ModuleHeartBeat.DetachHeartBeat())
        End If
    End Sub

    Public Sub Commutation_CheckStatus()
        ' Replays the agent's current state with manualClose False so the controls match the
        ' connection.
        agent_StatusChanged(agent.IsConnected, False)
    End Sub

    Private Sub currentDomain_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs) Handles currentDomain.UnhandledException
        Dim ex As Exception = CType(e.ExceptionObject, Exception)
        DBG("UnhandledException : " + ex.StackTrace, True)
    End Sub
    Private Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        DBG("ThreadException : " + e.Exception.StackTrace, True)
    End Sub
    Public Sub agent_NewData(ByVal index As ODList, ByVal value As Object) Handles agent.NewData
        If Not Visible Then Return

        Dim str As String = IndexName(index)
        ' For an enum, ToString("X") gives hex padded to the width of the underlying type, and
        ' Substring(2) drops the first two digits. For example, "1234ABCD" is shown as "0x34ABCD".
        str += "    0x" + index.ToString("X").Substring(2)

        DBG("ReadOK: " + str + " -> " + value.ToString, True)
    End Sub

    Public Sub agent_WriteOK(ByVal index As ODList) Handles agent.WriteOK
        If Not Visible Then Return

        Dim str As String = IndexName(index)
        str += "    0x" + index.ToString("X").Substring(2)

        DBG("WriteOK: " + str, True)
    End Sub

    Public Sub agent_NewSegment(ByVal index As ODList, ByVal value As Object, ByVal flag As Boolean) Handles agent.NewSegment
        If Not Visible Then Return

        Dim str As String = IndexName(index)
        ' The raw hex code is shown only when the index has no name.
        If String.IsNullOrEmpty(str) Then
            str = "0x" + index.ToString("X").Substring(2)
        End If

        DBG(CStr(flag) + " NewSegment: " + str + " -> " + value.ToString, True)
    End Sub
    Public Sub agent_ErrorMessage(ByVal index As ODList, ByVal msg As String) Handles agent.ErrorMessage
        If Not Visible Then Return
        DBG("ErrorMessage: " + IndexName(index) + " -> " + msg, True)
    End Sub

    Public Sub agent_RS232ErrorReceived(ByVal msg As String) Handles agent.RS232ErrorReceived
        If Not Visible Then Return

        DBG("RS232ErrorReceived: " + msg, True)
    End Sub

    Public Sub agent_StatusChanged2(ByVal isConnected As Boolean, ByVal manualClose As Boolean) Handles agent.StatusChanged


    End Sub

    Private Sub chkPreviewEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPreviewEnable.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' Mirrors this checkbox onto the preview checkbox on Main.
        CheckBoxChecked(Main.chkPreview, chk.Checked)
    End Sub

    Private Sub btnPreviewLoadFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewLoadFile.Click
        Using opf As New OpenFileDialog()
        opf.Filter = "cfg files (*.cfg)|*.cfg"
        opf.RestoreDirectory = True
        If opf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim cfgInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(opf.FileName)
            ' Files are rejected by their file-system write time, not by their contents.
            If (cfgInfo.LastWriteTime.CompareTo(New DateTime(2016, 2, 5)) < 0) Then
                MessageBox.Show("Old version of configure files are not supported anymore.")
                Return
            End If

            ' Handlers are attached before loading starts so early progress is not missed. They
            ' are removed at completion or cancel, which stops them piling up across loads.
            AddHandler ModuleFileIO.IOProgress, AddressOf IOProgressHandler
            AddHandler ModuleFileIO.IOCancel, AddressOf IOCancelHandler
            ShowProgress(Me, "Loading From File")
            ModuleFileIO.LoadFromFile(opf.FileName)
        End If
        End Using
    End Sub

    Private Sub IOProgressHandler(ByVal progress As Integer, ByVal op As ModuleFileIO.IOOperation)
        UpdateProgress(Me, progress)
        ' Calls from another thread are re-run on the UI thread through Invoke, so the completion
        ' steps below always execute there.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Integer, ModuleFileIO.IOOperation)(AddressOf IOProgressHandler), progress, op)
        Else
            ' Only a report of exactly 100 counts as completion: it unsubscribes, closes the
            ' progress display, turns preview on, reinitialises units and refreshes Main's tree.
            If (progress = 100) Then
                RemoveHandler ModuleFileIO.IOProgress, AddressOf IOProgressHandler
                RemoveHandler ModuleFileIO.IOCancel, AddressOf IOCancelHandler
                CloseProgress(Me)

                CheckBoxChecked(Main.chkPreview, True)
                InitUnit()
                Main.updateTreeNode()
            End If
        End If
    End Sub

    Private Sub IOCancelHandler()
        RemoveHandler ModuleFileIO.IOProgress, AddressOf IOProgressHandler
        RemoveHandler ModuleFileIO.IOCancel, AddressOf IOCancelHandler
        CloseProgress(Me)
    End Sub

    ''' <summary>
    ''' Enables or disables the RS232 panel and its connect, disconnect and search buttons as a
    ''' group.
    ''' </summary>
    Public Sub EnabledRS2323Page(ByVal enable As Boolean)
        ControlEnabled(tlpRS232, enable)
        ControlEnabled(btnConnect, enable)
        ControlEnabled(btnDisconnect, enable)
        ControlEnabled(btnSearchPort, enable)
    End Sub

End Class
