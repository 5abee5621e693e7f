Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The firmware update (BLClient), opened from Main's tool strip, over the drive's line to the
''' stand-in drive's bootloader. A class of its own: a refused file leaves the drive in its
''' bootloader, which sends no heartbeat, so no test here connects.
''' </summary>
Public Class FirmwareUpdateTests
    ''' <summary>The example firmware file for the stand-in drive.</summary>
    Private Shared ReadOnly Example As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "firmware.xml")

    ''' <summary>BLClient opened from Main, started with file on the drive's port.</summary>
    Private Shared Function Started(file As String) As BLClient
        Run(Sub() MainWindow.tsbBLClient.PerformClick())
        Dim form = CType(Shown("BLClient"), BLClient)
        Run(Sub()
                form.FWFilePath.Text = file
                form.COMList.SelectedIndex = form.COMList.FindStringExact(DrivePort)
                form.btnStart.PerformClick()
            End Sub)
        Return form
    End Function

    ''' <summary>
    ''' The file runs through the bootloader's steps (host info, erase, each block's header, data
    ''' and write, checksum) to the completed message with the bar full; Main shows again on close.
    ''' </summary>
    <Fact>
    Public Sub UpdateRunsToTheEnd()
        Dim form = Started(Example)
        Assert.True(WaitUntil(Function() Run(Function() form.TBconsole.Text).EndsWith("Update process completed successfully"), 60), Run(Function() form.TBconsole.Text))
        Assert.Equal(100, Run(Function() form.ProgressBar1.Value))
        Run(Sub() form.Close())
        Assert.True(WaitUntil(Function() Run(Function() MainWindow.Visible)), "Main back")
    End Sub

    ''' <summary>A file for another device stops, once the drive has told its name, with the program's message.</summary>
    <Fact>
    Public Sub FileForAnotherDeviceIsRefused()
        Dim other = Path.Combine(Dir, "other.xml")
        File.WriteAllText(other, File.ReadAllText(Example).Replace("Stand-in drive", "Other drive"))
        Dim form = Started(other)
        Dim box = Shown("MessageBoxForm", 60)
        ' Mono's message box keeps its text in a field of its own.
        Assert.Equal("Error: Firmware file is not valid for connected device", Run(Function() CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))))
        Run(Sub() box.Close())
        Run(Sub() form.Close())
    End Sub
End Class
