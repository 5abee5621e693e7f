' A Windows Forms window runs a firmware update over a serial port. The user picks a port and a
' firmware file, and Start passes both to a shared BLClientLogic object, which then runs on a
' background worker. Each progress report copies that object's Progress, device name and
' hardware-version fields into the progress bar and labels, then appends the report's text to the
' console. On completion the buttons are turned back on, and the update counts as successful only
' when Progress reached 100. Closing this form shows Main again if Main was hidden.
Imports System.IO.Ports

Public Class BLClient

    ''' <summary>
    ''' One instance serves every run, so values from an earlier run stay in it until the logic
    ''' overwrites them.
    ''' </summary>
    Private BLExeThread As New BLClientLogic

    Private Declare Function AttachConsole Lib "kernel32.dll" (ByVal dwProcessId As UInt32) As Boolean

    Private Sub BLClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        COMList.DataSource = SerialPort.GetPortNames()
    End Sub

    Private Sub console_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBconsole.TextChanged
        ' Putting the caret at the end and scrolling keeps the newest console text in view after
        ' each append.
        TBconsole.SelectionStart = TBconsole.Text.Length
        TBconsole.ScrollToCaret()
        TBconsole.Focus()
    End Sub

    Private Sub FindPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanPort.Click
        If (SerialPort.GetPortNames().Count.Equals(0)) Then
            MsgBox("No serial port found")
        End If
        ' The list is rebound even when no port exists, so ports that have disappeared drop out of
        ' it.
        COMList.DataSource = SerialPort.GetPortNames()
    End Sub

    Private Sub OpenChooseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenChooseFile.Click
        If ifdBLClient.ShowDialog = Windows.Forms.DialogResult.OK Then
            FWFilePath.Text = ifdBLClient.FileName
        End If
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ProgressBar1.Value = 0
        TBconsole.Clear()

        ' Only the port is checked here, so an empty file path is passed on unchanged.
        If (String.IsNullOrEmpty(COMList.Text)) Then
            MsgBox("Need to select valid serial port first")
        Else
            ' Disabling Start keeps RunWorkerAsync from being called again while the worker is
            ' still busy.
            btnScanPort.Enabled = False
            btnStart.Enabled = False
            BLExeThread.COMPath = COMList.Text
            BLExeThread.FWFilePath = FWFilePath.Text
            bgwBLClient.RunWorkerAsync(BLExeThread)
        End If
    End Sub

    Private Sub bgwBLClient_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwBLClient.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim thread As BLClientLogic = CType(e.Argument, BLClientLogic)
        thread.blClientExe(worker, e)
    End Sub

    Private Sub bgwBLClient_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwBLClient.RunWorkerCompleted
        btnScanPort.Enabled = True
        btnStart.Enabled = True

        If e.Error IsNot Nothing Then
            MsgBox("Error: " & e.Error.Message)
            TBconsole.AppendText(vbNewLine & "Update process aborted on error event.")
        Else
            ' With no error, any Progress short of 100 is reported as an aborted update.
            If BLExeThread.Progress = 100 Then
                TBconsole.AppendText(vbNewLine & "Update process completed successfully")
                ProgressBar1.Value = 100
            Else
                TBconsole.AppendText(vbNewLine & "Update process was aborted")
            End If
        End If
    End Sub

    Private Sub bgwBLClient_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwBLClient.ProgressChanged
        ProgressBar1.Value = BLExeThread.Progress
        lblCntDeviceName.Text = "Connected Device Name: " & BLExeThread.CntDeviceName
        lblCntHwVerStr.Text = "Connected Device Hardware Version: " & BLExeThread.CntDeviceHwVer.ToString
        lblFileDeviceName.Text = "Firmware File Device Name: " & BLExeThread.FileDeviceName
        lblFileHwVerStr.Text = "Firmware File Hardware Version: " & BLExeThread.FileHwVer.ToString
        ' Each progress report carries its console text in UserState.
        TBconsole.AppendText(e.UserState.ToString())
    End Sub

    Private Sub BLClient_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Main is brought back only when it is hidden, so a visible Main is left as it is.
        If Main.Visible = False Then
            Main.SelectForm("Communication", True)
            Main.Show()
        End If
    End Sub
End Class
