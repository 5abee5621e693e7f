Imports System.IO
Imports System.IO.Ports

''' <summary>
''' The port RS232Agent reads and writes. A name SerialPort.GetPortNames lists opens as a
''' SerialPort. Any other name is a pseudo-terminal link, which Mono's SerialPort cannot open
''' ("Inappropriate ioctl for device"), so it opens as a FileStream that a background thread
''' reads into rxQueue. Errors never throw: they are raised as "Kind - detail".
''' </summary>
Public Class COM_SerialPort
    Private port As SerialPort = Nothing
    Private stream As FileStream = Nothing
    Private rxQueue As New Concurrent.ConcurrentQueue(Of Byte)
    Private ReadOnly portName As String

    Public Event SerialPortErrorReceived(sender As Object, msg As String)
    ''' <summary>Bytes waiting to be read (the driver's buffer holds 4096).</summary>
    Public Event RxBuffInfo(n As Integer)
    ''' <summary>Bytes waiting to be sent (the driver's buffer holds 2048).</summary>
    Public Event TxBuffInfo(n As Integer)

    Public Sub New(name As String, baud As Integer, parity As Parity, dataBits As Integer, stopBits As StopBits)
        portName = name
        If SerialPort.GetPortNames().Contains(name) Then
            port = New SerialPort(name, baud, parity, dataBits, stopBits)
        End If
    End Sub

    ''' <summary>
    ''' Pseudo-terminal links named tty* in the folder COMLIB_PORTS_DIR (default /tmp), sorted,
    ''' then this machine's serial ports.
    ''' </summary>
    Public Shared ReadOnly Property AvailableNames As String()
        Get
            Dim dir As String = If(Environment.GetEnvironmentVariable("COMLIB_PORTS_DIR"), "/tmp")
            Dim links As String() = If(Directory.Exists(dir), Directory.GetFiles(dir, "tty*"), New String() {})
            Return links.OrderBy(Function(s) s).Concat(SerialPort.GetPortNames()).ToArray()
        End Get
    End Property

    Public Sub Open()
        Try
            If port IsNot Nothing Then
                AddHandler port.ErrorReceived, Sub(s, e) RaiseEvent SerialPortErrorReceived(Me, "SerialError - " & e.EventType.ToString)
                port.Open()
            Else
                stream = New FileStream(portName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                Dim rxThread As New Threading.Thread(AddressOf streamReading) With {.IsBackground = True}
                rxThread.Start(stream)
            End If
        Catch ex As Exception
            port = Nothing
            stream = Nothing
            RaiseEvent SerialPortErrorReceived(Me, "Open - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Safe unopened, twice, or from this port's own event. A read still blocked on the old
    ''' stream ends with the next byte and drops it.
    ''' </summary>
    Public Sub Close()
        Dim p = port, s = stream
        port = Nothing
        stream = Nothing
        If p IsNot Nothing Then p.Close()
        If s IsNot Nothing Then s.Close()
    End Sub

    ''' <summary>
    ''' Copies at most count waiting bytes into buf and returns how many; 0 when none wait.
    ''' </summary>
    Public Function Read(buf As Byte(), offset As Integer, count As Integer) As Integer
        Try
            Dim n As Integer = If(port IsNot Nothing, port.BytesToRead, rxQueue.Count)
            If n = 0 Then Return 0
            RaiseEvent RxBuffInfo(n)
            If port IsNot Nothing Then Return port.Read(buf, offset, Math.Min(n, count))
            Dim i As Integer = 0
            While i < count AndAlso rxQueue.TryDequeue(buf(offset + i))
                i += 1
            End While
            Return i
        Catch ex As Exception
            RaiseEvent SerialPortErrorReceived(Me, "Read - " & ex.Message)
            Return 0
        End Try
    End Function

    Public Sub Write(buf As Byte(), offset As Integer, count As Integer)
        Try
            If port IsNot Nothing Then
                port.Write(buf, offset, count)
                RaiseEvent TxBuffInfo(port.BytesToWrite)
            ElseIf stream IsNot Nothing Then
                stream.Write(buf, offset, count)
                stream.Flush()
            End If
        Catch ex As Exception
            RaiseEvent SerialPortErrorReceived(Me, "Write - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Drops the bytes received and not yet read, and for a SerialPort the unsent ones too.
    ''' </summary>
    Public Sub DiscardBuffer()
        If port IsNot Nothing Then
            port.DiscardInBuffer()
            port.DiscardOutBuffer()
        End If
        Dim dump As Byte
        While rxQueue.TryDequeue(dump)
        End While
    End Sub

    ''' <summary>
    ''' Moves what the stream delivers into rxQueue until the stream is closed or replaced.
    ''' </summary>
    Private Sub streamReading(s As Object)
        Dim buf(1023) As Byte
        Try
            Do
                Dim n As Integer = CType(s, FileStream).Read(buf, 0, buf.Length)
                If n <= 0 OrElse s IsNot stream Then Exit Do
                For i = 0 To n - 1
                    rxQueue.Enqueue(buf(i))
                Next
            Loop
        Catch ex As Exception
            If s Is stream Then RaiseEvent SerialPortErrorReceived(Me, "Read - " & ex.Message)
        End Try
    End Sub
End Class
