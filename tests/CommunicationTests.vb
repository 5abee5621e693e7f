Imports System.IO
Imports ComLib

''' <summary>
''' Connect and Disconnect through Communication's own buttons in the running program, against the
''' stand-in drive on ttyHOST; and a connect to ttySILENT, where nothing answers.
''' </summary>
Public Class CommunicationTests

    ''' <summary>Communication's page, disconnected.</summary>
    Private Function DisconnectedPage() As Communication
        Dim form = Page(Of Communication)("Communication")
        If Run(Function() RS232Agent.Instance.IsConnected) Then Run(Sub() form.btnDisconnect.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() form.btnConnect.Enabled)))
        Return form
    End Function

    <Fact>
    Public Sub ConnectReadsRevisionsAndStartsTheHeartbeatAndDisconnectCloses()
        Dim form = DisconnectedPage()
        Run(Sub() form.btnSearchPort.PerformClick())
        Assert.Equal(Path.Combine(Dir, "ttyHOST"), Run(Function() form.cbbPort.Text))

        Dim beats As Integer = 0
        Dim onBeat As ModuleHeartBeat.HeartBeatEventHandler = Sub(d) Threading.Interlocked.Increment(beats)
        AddHandler ModuleHeartBeat.HeartBeat, onBeat
        Connect()
        ' AttachHeartBeat runs once every read of the start has answered, so a decoded beat means
        ' the whole connect went through.
        Assert.True(WaitUntil(Function() beats > 0, 20), "heartbeat")
        RemoveHandler ModuleHeartBeat.HeartBeat, onBeat
        Assert.Equal("", ModuleReadOnlyData.ValidateRevisions())
        Assert.Equal(3US, ModuleReadOnlyData.Revisions.RS232)
        Assert.Equal("Connected", Run(Function() MainWindow.tsslConnection.Text))
        Assert.False(Run(Function() form.cbbPort.Enabled))

        Run(Sub() form.btnDisconnect.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() form.btnConnect.Enabled)), "disconnect")
        Assert.False(RS232Agent.Instance.IsConnected)
        Assert.Equal("Disconnected", Run(Function() MainWindow.tsslConnection.Text))
    End Sub

    <Fact>
    Public Sub ConnectToAPortThatAnswersNothingSaysNoPacketReceived()
        Dim form = DisconnectedPage()
        Dim messages As New Concurrent.ConcurrentQueue(Of String)
        Dim onError As RS232Agent.RS232ErrorReceivedEventHandler = Sub(msg) messages.Enqueue(msg)
        AddHandler RS232Agent.Instance.RS232ErrorReceived, onError
        Run(Sub()
                form.cbbPort.SelectedIndex = form.cbbPort.FindStringExact(Path.Combine(Dir, "ttySILENT"))
                form.btnConnect.PerformClick()
            End Sub)
        Assert.True(WaitUntil(Function() Run(Function() form.btnConnect.Enabled)))
        RemoveHandler RS232Agent.Instance.RS232ErrorReceived, onError
        Assert.Contains("No packet received", messages)
        Assert.False(RS232Agent.Instance.IsConnected)
    End Sub
End Class
