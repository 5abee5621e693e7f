Imports System.Collections.Concurrent
Imports System.IO
Imports System.IO.Ports
Imports ComLib

''' <summary>
''' A socat pseudo-terminal pair in a temp folder: RS232Agent opens ttyHOST through
''' COM_SerialPort, the test plays the drive on ttyDRIVE and sends a heartbeat every 200 ms.
''' </summary>
Public Class PtyLink
    Implements IDisposable
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "pty" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Agent As New RS232Agent
    Public ReadOnly Drive As COM_SerialPort
    Private ReadOnly socat As Process
    Private ReadOnly heartbeat As Threading.Timer

    Public Sub New()
        Directory.CreateDirectory(Dir)
        socat = Process.Start("socat", $"pty,raw,echo=0,link={Dir}/ttyHOST pty,raw,echo=0,link={Dir}/ttyDRIVE")
        Dim until = DateTime.Now.AddSeconds(5)
        While Not (File.Exists(Dir & "/ttyHOST") AndAlso File.Exists(Dir & "/ttyDRIVE")) AndAlso DateTime.Now < until
            Threading.Thread.Sleep(20)
        End While
        Drive = New COM_SerialPort(Dir & "/ttyDRIVE", 115200, Parity.None, 8, StopBits.One)
        Drive.Open()
        heartbeat = New Threading.Timer(Sub() Send(Frame(&H20, &H54, 0, 4, 0)), Nothing, 0, 200)
        Agent.Open(Dir & "/ttyHOST", 115200)
    End Sub

    ''' <summary>':' then the body and its CRC.</summary>
    Public Shared Function Frame(ParamArray body As Byte()) As Byte()
        Return {CByte(&H3A)}.Concat(body).Concat(RS232_CRC.CRC(body, 0, body.Length)).ToArray()
    End Function

    Public Sub Send(bytes As Byte())
        SyncLock Drive
            Drive.Write(bytes, 0, bytes.Length)
        End SyncLock
    End Sub

    ''' <summary>The next count bytes the drive receives, or fewer after 3 s.</summary>
    Public Function Receive(count As Integer) As Byte()
        Dim buf(count - 1) As Byte, n = 0
        Dim until = DateTime.Now.AddSeconds(3)
        While n < count AndAlso DateTime.Now < until
            n += Drive.Read(buf, n, count - n)
            Threading.Thread.Sleep(1)
        End While
        Return buf.Take(n).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Agent.Close()
        heartbeat.Dispose()
        Drive.Close()
        socat.Kill()
        socat.WaitForExit()
        Directory.Delete(Dir, True)
    End Sub
End Class

Public Class RS232AgentTests
    Implements IClassFixture(Of PtyLink)
    Private ReadOnly link As PtyLink

    Public Sub New(link As PtyLink)
        Me.link = link
    End Sub

    ''' <summary>The NewData values of DriveRevision_RS232Com while act runs and 1 s after.</summary>
    Private Function RevisionsAfter(act As Action) As List(Of Object)
        Dim got As New BlockingCollection(Of Object)
        Dim handler As RS232Agent.NewDataEventHandler = Sub(i, v) If i = ODList.DriveRevision_RS232Com Then got.Add(v)
        AddHandler link.Agent.NewData, handler
        act()
        Threading.Thread.Sleep(1000)
        RemoveHandler link.Agent.NewData, handler
        Return got.ToList()
    End Function

    <Fact>
    Public Sub PortListHoldsThePtyLinks()
        Environment.SetEnvironmentVariable("COMLIB_PORTS_DIR", link.Dir)
        Assert.Equal({link.Dir & "/ttyDRIVE", link.Dir & "/ttyHOST"}, COM_SerialPort.AvailableNames.Take(2))
        Environment.SetEnvironmentVariable("COMLIB_PORTS_DIR", Nothing)
    End Sub

    <Fact>
    Public Sub ReadLeavesAsFrameAndReadOKComesBackAsNewData()
        Assert.True(link.Agent.IsConnected)
        Dim values = RevisionsAfter(Sub()
                                        link.Drive.DiscardBuffer()
                                        link.Agent.Read(ODList.DriveRevision_RS232Com)
                                        Assert.Equal(New Byte() {&H3A, &H20, &HF, 2, 1, 0, 6, &H83}, link.Receive(8))
                                        link.Send(PtyLink.Frame(&H20, &HF, 2, 4, 2, 3, 0))
                                    End Sub)
        Assert.Equal(New Object() {3US}, values)
    End Sub

    <Fact>
    Public Sub ReplyWithBadCrcIsNotTaken()
        Dim values = RevisionsAfter(Sub()
                                        Dim bad = PtyLink.Frame(&H20, &HF, 2, 4, 2, 7, 0)
                                        bad(bad.Length - 1) = bad(bad.Length - 1) Xor CByte(1)
                                        link.Send(bad)
                                        link.Send(PtyLink.Frame(&H20, &HF, 2, 4, 2, 9, 0))
                                    End Sub)
        Assert.Equal(New Object() {9US}, values)
    End Sub

    <Fact>
    Public Sub Crc32IsGzipCrcOverLittleEndianWords()
        Dim crc As New CRC_32
        Dim words = crc.ByteArrayTo16BitArray(Text.Encoding.ASCII.GetBytes("12345678"))
        Assert.Equal(New UShort() {&H3231US, &H3433US, &H3635US, &H3837US}, words)
        Assert.Equal(&H9AE0DAAFUI, crc.CRC32_GZIP(words, words.Length))
    End Sub
End Class
