Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports ComLib

''' <summary>
''' Configuration files, run from the program's start against the stand-in drive: save from Main's
''' Save menu, load from Main's Load button, browse offline from Communication; Preference's units;
''' the exception log viewer. Mono's file dialogs and message boxes are forms, answered as a user does.
''' </summary>
Public Class ConfigFileTests
    Implements IDisposable

#Region "Helpers"
    Private Shared ReadOnly Files As String = Path.Combine(Dir, "cfg")

    ''' <summary>A private field of o, declared on type.</summary>
    Private Shared Function Field(type As Type, o As Object, name As String) As Object
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>Connects, and waits until the connect's reads are done: the heartbeat then runs.</summary>
    Private Shared Sub Connected()
        Connect()
        Dim beats As Integer = 0
        Dim onBeat As ModuleHeartBeat.HeartBeatEventHandler = Sub(d) Threading.Interlocked.Increment(beats)
        AddHandler ModuleHeartBeat.HeartBeat, onBeat
        Assert.True(WaitUntil(Function() beats > 0 AndAlso Run(Function() MainWindow.Enabled), 20), "heartbeat")
        RemoveHandler ModuleHeartBeat.HeartBeat, onBeat
    End Sub

    ''' <summary>Communication's Preview tab with no drive connected.</summary>
    Private Shared Function Offline() As Communication
        Dim form = Page(Of Communication)("Communication")
        If Run(Function() RS232Agent.Instance.IsConnected) Then
            Run(Sub() form.btnDisconnect.PerformClick())
            Assert.True(WaitUntil(Function() Not Run(Function() RS232Agent.Instance.IsConnected)))
            ' COM_SerialPort's reading thread may still read once from the descriptor the link
            ' closed, which the next file opened reuses; a second lets it end first.
            Threading.Thread.Sleep(1000)
        End If
        Run(Sub() form.tceCommunication.SelectedTab = form.tpPreview)
        Return form
    End Function

    ''' <summary>Leaves preview and goes back to Communication's RS232 tab, as the other tests expect.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim form = Page(Of Communication)("Communication")
        Run(Sub()
                form.chkPreviewEnable.Checked = False
                MainWindow.chkPreview.Checked = False
                form.tceCommunication.SelectedTab = form.tpRS232
            End Sub)
    End Sub

    ''' <summary>Whether FileIOProgressBar shows.</summary>
    Private Shared Function Progressing() As Boolean
        Return Run(Function() Application.OpenForms.OfType(Of FileIOProgressBar).Any(Function(f) f.Visible))
    End Function

    ''' <summary>Writes value to the drive through the program's agent and waits until it reads back.</summary>
    Private Shared Sub Put(index As ODList, value As Double)
        RS232Agent.Instance.Write(index, value, False)
        Assert.True(WaitUntil(Function() CDbl(GetValueAsync(index).Result) = value), index.ToString())
    End Sub

    ''' <summary>One entry of a .cfg in SaveToFile's layout; no feature keeps it for every drive.</summary>
    Private Shared Function Entry(index As ODList, value As Double, Optional hex As Boolean = False, Optional feature As String = vbLf & "    ", Optional version As String = "") As String
        Dim hexValue = If(hex, $"<HexValue>{BitConverter.DoubleToInt64Bits(value):X}</HexValue>", "")
        Return $"  <ODList>{vbLf}    <Index>{CUInt(index)}</Index>{vbLf}    <Value>{value}</Value>{hexValue}{vbLf}    <Feature>{feature}</Feature>{vbLf}    <Version>{version}</Version>{vbLf}  </ODList>{vbLf}"
    End Function

    Private Shared saved As String

    ''' <summary>
    ''' The stand-in drive's configuration, saved once through Main's Save to File after the test
    ''' wrote known values: command limits 5000 and -5000, over-position fault limit 5000 counts,
    ''' encoder resolution 1000 nm a count, velocity Kp 2.5, input pin 1's function 3.
    ''' </summary>
    Private Shared Function SavedFile() As String
        If saved IsNot Nothing Then Return saved
        Connected()
        Put(ODList.OD_607D_02, 5000)
        Put(ODList.OD_607D_01, -5000)
        Put(ODList.OD_329D_02, 5000)
        Put(ODList.FmFdbkRes, 1000)
        Put(ODList.VelocityLoop_Kp, 2.5)
        Put(ODList.DIPIN_3146497 + 1, 3)
        Dim file = Path.Combine(Files, "saved.cfg")
        Directory.CreateDirectory(Files)
        ChooseFile(Sub() MainWindow.tsmiSaveToFile.PerformClick(), file)
        Assert.NotNull(Shown("FileIOProgressBar"))
        ' The save writes into AppFolder and copies the file over at its end, after the bar closes.
        Assert.True(WaitUntil(Function() IO.File.Exists(file) AndAlso Not IO.File.Exists(ModuleFileIO.AppFolder & "saved.cfg"), 120), "saved")
        saved = file
        Return saved
    End Function

    ''' <summary>Writes text as a .cfg file and returns its path.</summary>
    Private Shared Function Cfg(name As String, text As String) As String
        Directory.CreateDirectory(Files)
        Dim file = Path.Combine(Files, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function
#End Region

    ''' <summary>
    ''' Save to File writes the drive's values in the .cfg layout: FileVersion 2, each filtered
    ''' object by its decimal index, a float also as the hex of its double.
    ''' </summary>
    <Fact>
    Public Sub SaveToFileWritesTheDrivesConfiguration()
        Dim doc = XDocument.Load(SavedFile())
        Assert.Equal("2", doc.Root.Element("FileVersion").Element("Value").Value)
        Dim entries = doc.Root.Elements("ODList").ToDictionary(Function(e) CUInt(e.Element("Index").Value))
        Assert.Equal("5000", entries(ODList.OD_607D_02).Element("Value").Value)
        Assert.Equal(BitConverter.DoubleToInt64Bits(2.5).ToString("X"), entries(ODList.VelocityLoop_Kp).Element("HexValue").Value)
        Assert.Contains(CUInt(ODList.VMCode_SystemMemory), entries.Keys)
    End Sub

    ''' <summary>
    ''' Cancel on FileIOProgressBar stops a save: the bar closes leaving Main usable, the save's task
    ''' ends giving the drive back the password it changed, and no file is written.
    ''' </summary>
    <Fact>
    Public Sub CancelOnTheProgressBarStopsTheSave()
        Connected()
        Put(ODList.NewPassword, 7)
        Dim file = Path.Combine(Files, "cancelled.cfg")
        Directory.CreateDirectory(Files)
        ChooseFile(Sub() MainWindow.tsmiSaveToFile.PerformClick(), file)
        Dim bar = CType(Shown("FileIOProgressBar"), FileIOProgressBar)
        Assert.True(WaitUntil(Function() Run(Function() bar.pbFileIO.Position) > 0))
        Run(Sub() bar.Button1.PerformClick())
        Assert.True(WaitUntil(Function() Not Progressing()))
        Assert.True(Run(Function() MainWindow.Enabled))
        Assert.True(WaitUntil(Function() CInt(GetValueAsync(ODList.NewPassword).Result) = 7, 30))
        Assert.False(IO.File.Exists(file))
    End Sub

    ''' <summary>
    ''' Load File writes a .cfg's values into the drive, a float from the hex of its double; an
    ''' entry whose feature version the drive lacks (judgeVersion) is left out. A file holding only
    ''' the legacy velocity gains gives this drive (ControlLoop 3) Kp = 5000 / 1000 and
    ''' Ki = 200 / 1000 × Kp.
    ''' </summary>
    <Fact>
    Public Sub LoadFromFileWritesTheFilesValuesIntoTheDrive()
        Connected()
        Put(ODList.OD_607D_01, -100)
        Dim file = Cfg("load.cfg", $"<ODLists>{vbLf}  <FileVersion><Value>2</Value></FileVersion>{vbLf}" &
                       Entry(ODList.OD_607D_02, 4321) & Entry(ODList.VelocityLoop_Kp, 1.5, hex:=True) &
                       Entry(ODList.VelocityLoop_Ki, 0, hex:=True) & Entry(ODList.OD_607D_01, -777, feature:="Autotuner", version:="9+") & "</ODLists>")
        ChooseFile(Sub() MainWindow.tsbLoadFile.PerformClick(), file)
        Assert.NotNull(Shown("FileIOProgressBar"))
        Assert.True(WaitUntil(Function() Not Progressing(), 60))
        Assert.Equal(4321, CInt(GetValueAsync(ODList.OD_607D_02).Result))
        Assert.Equal(1.5, CDbl(GetValueAsync(ODList.VelocityLoop_Kp).Result))
        Assert.Equal(-100, CInt(GetValueAsync(ODList.OD_607D_01).Result))

        file = Cfg("legacy.cfg", $"<ODLists>{vbLf}  <FileVersion><Value>2</Value></FileVersion>{vbLf}" &
                   Entry(ODList.VelocityLoop_Kp_Legacy, 5000) & Entry(ODList.VelocityLoop_Ki_Legacy, 200) & "</ODLists>")
        ChooseFile(Sub() MainWindow.tsbLoadFile.PerformClick(), file)
        Assert.NotNull(Shown("FileIOProgressBar"))
        Assert.True(WaitUntil(Function() Not Progressing(), 60))
        Assert.Equal(5.0, CDbl(GetValueAsync(ODList.VelocityLoop_Kp).Result))
        Assert.Equal(1.0, CDbl(GetValueAsync(ODList.VelocityLoop_Ki).Result), 6)
    End Sub

    ''' <summary>
    ''' Browsing a saved file with no drive: Communication's Enable Preview ticks Main's Preview,
    ''' the setting pages show the file's values, and leaving preview drops them.
    ''' </summary>
    <Fact>
    Public Sub BrowsingASavedFileShowsItsValuesOnTheSettingPages()
        Dim file = SavedFile()
        Dim form = Offline()
        Run(Sub() form.chkPreviewEnable.Checked = True)
        Assert.True(Run(Function() MainWindow.IsPreview))
        ChooseFile(Sub() form.btnPreviewLoadFile.PerformClick(), file)
        Assert.NotNull(Shown("FileIOProgressBar"))
        Assert.True(WaitUntil(Function() Not Progressing(), 30))
        Dim mp = Page(Of SettingMP)("SettingMP")
        Run(Sub() mp.tabControl.SelectedTab = mp.tpPosition)
        Assert.True(WaitUntil(Function() Run(Function() mp.txtCommandForwardLimit.Text) = "5000"))
        Assert.Equal("-5000", Run(Function() mp.txtCommandBackwardLimit.Text))
        Dim inputs = Page(Of SettingInput)("SettingInput")
        Assert.True(WaitUntil(Function() Run(Function() inputs.dgvInput.RowCount = 8 AndAlso CStr(inputs.dgvInput.Rows(1).Cells("Functions").Value) = "Input function 3")), "input function")

        Page(Of Communication)("Communication")
        Run(Sub() form.chkPreviewEnable.Checked = False)
        Assert.False(Run(Function() MainWindow.IsPreview))
        Assert.True(ModuleOfflineReader.offlineEmptyCheck())
    End Sub

    ''' <summary>
    ''' A position unit chosen in Preference is kept in My.Settings and converts the values the
    ''' pages show: 5000 counts of 1000 nm are 5000 um, or 5 mm.
    ''' </summary>
    <Fact>
    Public Sub AUnitChosenInPreferenceConvertsTheShownValues()
        Connected()
        Put(ODList.FmFdbkRes, 1000)
        Put(ODList.OD_329D_02, 5000)
        For Each unit In {(Name:="um", Shown:="5000.000"), (Name:="mm", Shown:="5.000")}
            Dim pref = Page(Of Preference)("Preference")
            Run(Sub() pref.cbbUnitPosition.SelectedIndex = pref.cbbUnitPosition.FindStringExact(unit.Name))
            Assert.True(WaitUntil(Function() ModuleUnit.UnitStr_P = unit.Name))
            Dim mp = Page(Of SettingMP)("SettingMP")
            Run(Sub() mp.tabControl.SelectedTab = mp.tpPosition)
            Assert.True(WaitUntil(Function() Run(Function() mp.txtOverPosFaultLimit.Text) = unit.Shown), unit.Name)
            Assert.Equal(unit.Name, Run(Function() mp.lblOverPosFaultLimitUnit.Text))
        Next
        Assert.Equal(CInt(ModuleUnit.UnitType.mm), GUI_TC1_ver_0_5.My.MySettings.Default.LinearPosUnit)
    End Sub

    ''' <summary>
    ''' Files the program refuses to browse, each with its message: one last written before
    ''' 2016-02-05 (Communication's message box), and one of FileVersion 1 (ModuleFileIO's warning,
    ''' over Main).
    ''' </summary>
    <Fact>
    Public Sub BrowsingRefusesAFileOlderThan2016AndAFileVersionBelow2()
        Dim form = Offline()
        Dim old = Cfg("old.cfg", "<ODLists><FileVersion><Value>2</Value></FileVersion></ODLists>")
        File.SetLastWriteTime(old, New DateTime(2016, 2, 4))
        ChooseFile(Sub() form.btnPreviewLoadFile.PerformClick(), old)
        Dim box = Shown("MessageBoxForm")
        Assert.Equal("Old version of configure files are not supported anymore.", Run(Function() Field(box.GetType(), box, "msgbox_text")))
        Run(Sub() box.Close())

        ChooseFile(Sub() form.btnPreviewLoadFile.PerformClick(), Cfg("v1.cfg", "<ODLists><FileVersion><Value>1</Value></FileVersion></ODLists>"))
        Dim warning = CType(Shown("MyWarning"), MyWarning)
        Assert.Equal("This version of config file can't support offline browsing.", Run(Function() warning.lblWarnMsg.Text))
        Assert.Same(MainWindow, Run(Function() warning.Owner))
        Run(Sub() warning.OK_Button.PerformClick())
        Assert.True(WaitUntil(Function() Not Progressing()))
        Assert.False(Run(Function() MainWindow.IsPreview))
    End Sub

    ''' <summary>
    ''' LogMessage, opened from Main's tree, shows the exception log that FDBG writes through
    ''' ModuleFileIO.WriteLogger; its Clear empties the view and the file; a line written while
    ''' Communication (opened at the start) shows is there when the log is shown again.
    ''' </summary>
    <Fact>
    Public Sub LogViewerShowsTheExceptionLogAndClearsIt()
        Dim marker = "marker " & Guid.NewGuid().ToString("N")
        ModuleDebug.FDBG(marker)
        Dim node = Run(Function() MainWindow.trvLeft.Nodes("LogMessage"))
        Assert.NotNull(node)
        Dim viewer = Page(Of LogMessage)(node.Name)
        Assert.True(WaitUntil(Function() Run(Function() viewer.txtMessage.Text).Contains(marker)))
        Run(Sub() viewer.tsmiClear.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() viewer.txtMessage.Text) = ""))
        Assert.Equal("", File.ReadAllText(ModuleFileIO.LoggerPath))
        Page(Of Communication)("Communication")
        ModuleDebug.FDBG(marker)
        Page(Of LogMessage)(node.Name)
        Assert.True(WaitUntil(Function() Run(Function() viewer.txtMessage.Text).Contains(marker)), "shown again")
    End Sub
End Class
