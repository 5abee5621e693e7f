' The stand-in drive's bootloader: it answers the firmware update's one-character commands on the drive's line.

''' <summary>
''' The drive leaves its firmware for the bootloader when it hears "BOOTLOAD" and answers "boot";
''' while the bootloader runs the drive sends no heartbeat and reads no frames. Commands: ? (the
''' state: R ready, or after a header or data, R when it came whole), R (ready), V ("V" then
''' "product:hardware:bootloader:name", numbers in hex), E (erase), H (header: Index, IV and Hash
''' in hex, Index's last four digits the block's length in bytes), B (the last header's data in
''' hex; unanswered until a header came whole), W (write), C (Y while every header since the erase has had
''' its data whole, N otherwise) and Q (back to the firmware). Hex digits after H or B are the
''' header or the data; every other character is a command. Nothing is decrypted or checked: the
''' bootloader only counts what arrived.
''' </summary>
Public Module BootLoader
    ''' <summary>True from "BOOTLOAD" until Q.</summary>
    Public Active As Boolean
    ''' <summary>The last eight characters received, to find "BOOTLOAD" in.</summary>
    Private lastEight As String = ""
    ''' <summary>R, or H or B while a header or data is coming.</summary>
    Private state As Char = "R"c
    Private header As String = ""
    ''' <summary>A header came whole since "BOOTLOAD" or the erase, so B has data to take.</summary>
    Private headed As Boolean
    Private count As Integer
    ''' <summary>Per header since the erase: its data's length in hex digits and whether it came whole; Nothing before an erase (the firmware the drive runs).</summary>
    Private blocks As List(Of (Length As Integer, Whole As Boolean))

    ''' <summary>
    ''' Takes the bytes the drive received; True when the bootloader had them (they are no frames).
    ''' </summary>
    Public Function Heard(port As COM_SerialPort, bytes As Byte()) As Boolean
        Dim taken = Active
        For Each b In bytes
            Dim c = ChrW(b)
            lastEight = Right(lastEight & c, 8)
            If lastEight = "BOOTLOAD" Then
                Active = True
                taken = True
                state = "R"c
                headed = False
                Reply(port, "boot")
            ElseIf Active Then
                Take(port, c)
            End If
        Next
        Return taken
    End Function

    Private Sub Take(port As COM_SerialPort, c As Char)
        Dim digit = Uri.IsHexDigit(c)
        If state = "H"c AndAlso digit Then
            header &= c
        ElseIf state = "B"c AndAlso digit Then
            count += 1
        ElseIf c = "?"c AndAlso state = "H"c AndAlso header.Length >= 8 AndAlso blocks IsNot Nothing Then
            blocks.Add((Convert.ToInt32(header.Substring(4, 4), 16) * 2, False))
            headed = True
            state = "R"c
            Reply(port, "R")
        ElseIf c = "?"c AndAlso state = "B"c AndAlso count = blocks.Last().Length Then
            blocks(blocks.Count - 1) = (count, True)
            state = "R"c
            Reply(port, "R")
        ElseIf c = "?"c Then
            Reply(port, state)
        ElseIf c = "R"c Then
            state = "R"c
            Reply(port, "R")
        ElseIf c = "V"c Then
            Reply(port, "V" & String.Join(":", Hex(StandInDrive.Value(ODList.ProductNum)), Hex(StandInDrive.Value(ODList.HardwareNum)),
                                          Hex(StandInDrive.Value(ODList.REVBootloader)), Text.Encoding.ASCII.GetString(StandInDrive.Stored(ODList.DeviceName))))
        ElseIf c = "E"c Then
            blocks = New List(Of (Integer, Boolean))
            headed = False
            Reply(port, "E")
        ElseIf c = "H"c Then
            state = "H"c
            header = ""
            Reply(port, "H")
        ElseIf c = "B"c AndAlso headed Then
            ' Unanswered before a header, so a "BOOTLOAD" heard here gets "boot" alone.
            state = "B"c
            count = 0
            Reply(port, "B")
        ElseIf c = "W"c Then
            Reply(port, "W")
        ElseIf c = "C"c Then
            Reply(port, If(blocks Is Nothing OrElse (blocks.Count > 0 AndAlso blocks.All(Function(x) x.Whole)), "Y", "N"))
        ElseIf c = "Q"c Then
            Reply(port, "Q")
            Active = False
        End If
    End Sub

    Private Sub Reply(port As COM_SerialPort, s As String)
        Dim bytes = Text.Encoding.ASCII.GetBytes(s)
        SyncLock port
            port.Write(bytes, 0, bytes.Length)
        End SyncLock
    End Sub
End Module
