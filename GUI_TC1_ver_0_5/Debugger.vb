' A debug window that gathers text messages from the DBGmessage event and the RS232Agent
' singleton, filters them through checkbox flags, and either shows them, timestamped, in a text
' box held near 100 lines or buffers them in tempStr while the form is hidden or logging is off.
' It also keeps peak RX, TX and out-queue figures fed by agent events and Timer1 polling. Handlers
' are attached on Load and detached on FormClosed. showDBGForm starts the timer and replays
' buffered text, while leaveDBGForm stops the timer and discards both the buffer and the display.
Imports System.Windows.Forms
Public Class Debugger

    ''' <summary>
    ''' Peak values only ever grow; tsmiClear is the sole place that resets them to zero.
    ''' </summary>
    Private maxRx As Integer = 0
    Private maxTx As Integer = 0
    Private maxOutQueueCount As Integer = 0


    ''' <summary>
    ''' Timestamped log text buffered by getString; showText replays it and clearText empties it.
    ''' </summary>
    Dim tempStr As String = ""
    
    ''' <summary>
    ''' Mirrors of the four checkboxes, read by AppendChecker and getString to decide what gets
    ''' logged.
    ''' </summary>
    Dim checker_ReadOK As Boolean = False
    Dim checker_WriteOK As Boolean = False
    Dim checker_OQTA As Boolean = False
    Dim checker_LogMsg As Boolean = False


    Declare Function HideCaret Lib "user32.dll" (ByVal hWnd As Integer) As Integer
    ''' <summary>
    ''' Singleton shared with the rest of the program, so its events can arrive on threads other
    ''' than the UI thread.
    ''' </summary>
    Private WithEvents agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance


    Private Sub Debugger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        AddHandler DBGmessage, AddressOf getString
        AddHandler agent.AgentMsg, AddressOf getString

        AddHandler agent.RxUse, AddressOf showRx
        AddHandler agent.TxUse, AddressOf showTx

        AddHandler agent.OutQcount, AddressOf showOQcount

    End Sub

    Private Sub Debugger_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The agent outlives this form, so without these removals its events would keep calling
        ' into the closed form.
        RemoveHandler DBGmessage, AddressOf getString
        RemoveHandler agent.AgentMsg, AddressOf getString
        RemoveHandler agent.RxUse, AddressOf showRx
        RemoveHandler agent.TxUse, AddressOf showTx

        RemoveHandler agent.OutQcount, AddressOf showOQcount


    End Sub

    Private Sub txtMessage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.GotFocus
        ' Hides the text cursor whenever the message box gains focus.
        HideCaret(txtMessage.Handle.ToInt32())
    End Sub

    Private Sub lblTempArray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTempArray.Click

        Dim strArray As String = agent.getTempArrayInfo()

        ' The agent returns the literal "nothing" when there is no array data; anything else is
        ' logged through the usual filter.
        If strArray <> "nothing" Then
            getString(strArray)
        End If

    End Sub

    Private Sub chkReadOK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReadOK.CheckedChanged

        ' Re-invokes on the UI thread before touching the checkbox; the three handlers below
        ' follow the same pattern.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Object, System.EventArgs)(AddressOf chkReadOK_CheckedChanged), sender, e)
            Return
        End If

        Dim chk As CheckBox = CType(sender, CheckBox)
        checker_ReadOK = chk.Checked

    End Sub

    Private Sub chkWriteOK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWriteOK.CheckedChanged

        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Object, System.EventArgs)(AddressOf chkWriteOK_CheckedChanged), sender, e)
            Return
        End If

        Dim chk As CheckBox = CType(sender, CheckBox)
        checker_WriteOK = chk.Checked

    End Sub

    Private Sub chkOQTA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOQTA.CheckedChanged

        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Object, System.EventArgs)(AddressOf chkOQTA_CheckedChanged), sender, e)
            Return
        End If

        Dim chk As CheckBox = CType(sender, CheckBox)
        checker_OQTA = chk.Checked

    End Sub

    Private Sub chkLogMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogMsg.CheckedChanged

        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Object, System.EventArgs)(AddressOf chkLogMsg_CheckedChanged), sender, e)
            Return
        End If

        Dim chk As CheckBox = CType(sender, CheckBox)
        checker_LogMsg = chk.Checked

        ' Turning logging on replays the buffer; turning it off wipes both the buffer and the box.
        If checker_LogMsg Then
            showText()
        Else
            clearText()
        End If

    End Sub

    Private Sub tsmiClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClear.Click

        txtMessage.Clear()

        maxRx = 0
        maxTx = 0
        maxOutQueueCount = 0

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Polling happens only while connected, and the label shows the peak out-queue count, not
        ' the current one.
        If agent.IsConnected Then
            Dim ii As Integer = agent.getOutQueueCount()
            If ii > maxOutQueueCount Then
                maxOutQueueCount = ii
            End If
            lblOutQ.Text = "OutQueue : " & maxOutQueueCount

            lblTempArray.Text = "TempArray : " & agent.getTempArrayCount()

        End If

    End Sub

    Public Sub showDBGForm()

        txtMessage.Font = New System.Drawing.Font("Verdana", 9)

        timerEnable(True)
        showText()

    End Sub

    Public Sub leaveDBGForm()

        timerEnable(False)
        clearText()

    End Sub

    Private Sub showText()


        lblRX.Text = "RX : " & maxRx & " / 4096"
        lblTX.Text = "TX : " & maxTx & " / 2048"


        If checker_LogMsg Then

            ' Keeps the last 100 pieces of the buffer; e.g. 150 CrLf-terminated entries split into
            ' 151 pieces (the last one empty), RemoveRange(0, 51) leaves 99 entries plus that
            ' empty tail, and every piece except the last is appended with CrLf.
            Dim lst As New List(Of String)
            lst = tempStr.Split(New String() {vbCrLf}, StringSplitOptions.None).ToList()

            If lst.Count > 100 Then
                lst.RemoveRange(0, (lst.Count - 100))
            End If

            For i As Integer = 0 To lst.Count - 1
                If i = lst.Count - 1 Then
                    txtMessage.AppendText(lst(i))
                Else
                    txtMessage.AppendText(lst(i) & vbCrLf)
                End If
            Next

        End If


    End Sub

    Private Sub clearText()

        tempStr = ""
        txtMessage.Text = ""

    End Sub

    Private Sub timerEnable(ByVal flag As Boolean)

        Timer1.Enabled = flag

    End Sub
 
    Private Sub getString(ByVal str As String)

        ' Live display needs a visible form with logging on; every other case goes to tempStr, and
        ' both paths marshal to the UI thread first.
        If Me.Visible AndAlso checker_LogMsg Then

            If Me.InvokeRequired Then
                Me.Invoke(New Action(Of String)(AddressOf getString), str)
                Return
            End If

            If AppendChecker(str) Then
                ' Past 100 lines, the first line and its two-character CrLf are cut from the
                ' front, so the box stays near 100 lines.
                If txtMessage.Lines.Length > 100 Then
                    txtMessage.Text = txtMessage.Text.Remove(0, txtMessage.Lines(0).Length + 2)
                End If

                txtMessage.AppendText(TimeOfDay & " " & str & vbCrLf)
                txtMessage.SelectionStart = txtMessage.TextLength

            End If
        Else
            If Me.InvokeRequired Then
                Me.Invoke(New Action(Of String)(AddressOf getString), str)
                Return
            End If
            If AppendChecker(str) Then
                ' Buffered entries use four spaces after the time, the live display one.
                tempStr &= TimeOfDay & "    " & str & vbCrLf
            End If
        End If

    End Sub

    Private Sub showRx(ByVal int As Integer)

        ' When hidden, only the peak is updated, without marshalling; showText refreshes the label
        ' later.
        If Me.Visible Then
            If Me.InvokeRequired Then
                Me.Invoke(New Action(Of Integer)(AddressOf showRx), int)
                Return
            End If
            If int > maxRx Then
                maxRx = int
            End If
            lblRX.Text = "RX : " & maxRx & " / 4096"
        Else
            If int > maxRx Then
                maxRx = int
            End If
        End If

    End Sub

    Private Sub showTx(ByVal int As Integer)

        If Me.Visible Then
            If Me.InvokeRequired Then
                Me.Invoke(New Action(Of Integer)(AddressOf showTx), int)
                Return
            End If
            If int > maxTx Then
                maxTx = int
            End If
            lblTX.Text = "TX : " & maxTx & " / 2048"
        Else
            If int > maxTx Then
                maxTx = int
            End If

        End If
    End Sub


    ''' <summary>
    ''' Only records the peak; Timer1_Tick puts it on the label.
    ''' </summary>
    Private Sub showOQcount(ByVal int As Integer)

        If int > maxOutQueueCount Then
            maxOutQueueCount = int
        End If

    End Sub

    Private Function AppendChecker(ByVal str As String) As Boolean

        ' The first keyword found decides, so a message containing both ReadOK and OutQueue
        ' follows checker_ReadOK; messages with none of the keywords always pass.
        If str.IndexOf("ReadOK") > -1 Then
            Return checker_ReadOK
        End If
        If str.IndexOf("WriteOK") > -1 Then
            Return checker_WriteOK
        End If
        If str.IndexOf("OutQueue") > -1 Then
            Return checker_OQTA
        End If

        Return True


    End Function
 

End Class
