Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

' The program is driven from one thread at a time: its forms, default instances and agent are shared.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program as a user starts it, shared by every test: socat's pseudo-terminal pairs with the
''' stand-in drive on drive.pty (the program's end, ttyHOST, is first in Communication's port list;
''' ttySILENT is a port nobody answers), and the program's own start (My.Application: the splash,
''' then Main with Communication) on its UI thread. Tests act on that thread with Run.
''' </summary>
Public Module TheProgram
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "drive" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The program's end of the drive's line (ttyHOST links to it) where Mono's SerialPort.GetPortNames
    ''' lists it for the firmware update; Tests.runsettings preloads stubs/SerialLines so that it opens.
    ''' </summary>
    Public ReadOnly DrivePort As String = "/dev/ttyUSB-" & Path.GetFileName(Dir)
    Private ReadOnly started As New Object
    Private mainForm As Main
    ''' <summary>Made on the UI thread before the program starts; Run marshals through it.</summary>
    Private ui As Control
    ''' <summary>The program's UI thread, which runs My.Application.</summary>
    Private uiThread As Thread

    ''' <summary>The main window, once the program has started (on the first call).</summary>
    Public ReadOnly Property MainWindow As Main
        Get
            SyncLock started
                If mainForm Is Nothing Then Start()
            End SyncLock
            Return mainForm
        End Get
    End Property

    Private Sub Start()
        Directory.CreateDirectory(Dir)
        StartWithUs($"socat pty,raw,echo=0,link={DrivePort} pty,raw,echo=0,link={Dir}/drive.pty")
        Process.Start("ln", $"-s {DrivePort} {Dir}/ttyHOST").WaitForExit()
        StartWithUs($"socat pty,raw,echo=0,link={Dir}/ttySILENT pty,raw,echo=0,link={Dir}/silent.pty")
        WaitUntil(Function() {"ttyHOST", "drive.pty", "ttySILENT"}.All(Function(f) File.Exists(Path.Combine(Dir, f))), 5)
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StandInDrive.exe")
        StartWithUs($"mono {exe} {Dir}/drive.pty")
        Environment.SetEnvironmentVariable("COMLIB_PORTS_DIR", Dir)
        ' Settings, the exception log and the script folders of this run stay in its folder.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Dir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Dir)

        ' Mono's Control.Invoke runs inline on a thread it takes for the creator, so Run marshals through
        ' a control of its own, made on the UI thread.
        uiThread = New Thread(Sub()
                                       ui = New Control()
                                       ui.CreateControl()
                                       Dim app = GetType(Main).Assembly.GetType("GUI_TC1_ver_0_5.My.MyApplication")
                                       app.GetMethod("Main", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, {New String() {}})
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ' Forms are looked at on the UI thread only: read from this one while the splash hands over to
        ' Main, the start was seen to hang.
        WaitUntil(Function() ui IsNot Nothing AndAlso ui.IsHandleCreated AndAlso CBool(OnUiThread(Function() Application.OpenForms.OfType(Of Main).Any(Function(f) f.Visible))), 30)
        mainForm = CType(OnUiThread(Function() Application.OpenForms.OfType(Of Main).First()), Main)
        ' My.Application closes the splash at the end of Main's Load, pumping messages until then; the tests
        ' act once it has gone, as a user does. Acting earlier, inside that Load, the program was seen to end.
        WaitUntil(Function() Not CBool(OnUiThread(Function() Application.OpenForms.OfType(Of SplashScreen).Any())), 30)
        WaitUntil(Function() CStr(OnUiThread(Function() mainForm.currentForm)) <> "", 30)
    End Sub

    ''' <summary>Starts command, which ends when the test host does (it exits without ProcessExit).</summary>
    Private Sub StartWithUs(command As String)
        Dim host = Process.GetCurrentProcess().Id
        Process.Start("sh", $"-c ""{command} & c=$!; while kill -0 {host} 2>/dev/null; do sleep 1; done; kill $c""")
    End Sub

    ''' <summary>Runs act on the UI thread as Invoke does, but fails at once if that thread has ended (the program quit).</summary>
    Private Function OnUiThread(act As [Delegate]) As Object
        If Not ui.InvokeRequired Then Return act.DynamicInvoke()
        Dim result = ui.BeginInvoke(act)
        While Not result.AsyncWaitHandle.WaitOne(100)
            If Not uiThread.IsAlive Then Throw New InvalidOperationException("The program has ended.")
        End While
        Return ui.EndInvoke(result)
    End Function

    ''' <summary>Runs act on the program's UI thread and returns its result.</summary>
    Public Function Run(Of T)(act As Func(Of T)) As T
        Return If(MainWindow Is Nothing, Nothing, CType(OnUiThread(act), T))
    End Function

    Public Sub Run(act As Action)
        If MainWindow IsNot Nothing Then OnUiThread(act)
    End Sub

    ''' <summary>Polls done (on the test's thread) until it holds or seconds pass.</summary>
    Public Function WaitUntil(done As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < until
            Thread.Sleep(20)
        End While
        Return done()
    End Function

    ''' <summary>The open form whose type is named typeName, once it shows (Nothing after seconds).</summary>
    Public Function Shown(typeName As String, Optional seconds As Integer = 10) As Form
        Dim found As Form = Nothing
        WaitUntil(Function()
                      found = Run(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible))
                      Return found IsNot Nothing
                  End Function, seconds)
        Return found
    End Function

    ''' <summary>Answers Mono's file dialog (a form), once it shows, with file.</summary>
    Public Sub ChooseFile(file As String, Optional seconds As Integer = 10)
        Dim form = Shown("DialogForm", seconds)
        Assert.NotNull(form)
        Run(Sub()
                Dim dialog = form.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
                Dim control = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                CType(control("fileNameComboBox"), ComboBox).Text = file
                CType(control("openSaveButton"), Button).PerformClick()
            End Sub)
    End Sub

    ''' <summary>Clicks, without waiting, what opens Mono's file dialog; answers it with file.</summary>
    Public Sub ChooseFile(click As Action, file As String)
        MainWindow.BeginInvoke(click)
        ChooseFile(file)
    End Sub

    ''' <summary>
    ''' Types text into a bound box as a user does: the first key press lets ModuleTextBoxValidator
    ''' keep the text before the edit, the text changes while the box has the focus, Enter commits.
    ''' </summary>
    Public Sub Type(box As TextBox, text As String)
        ' Focus is asked again until it holds: a dialog the page shows for a moment (Motor ON's
        ' phase find) can keep it.
        Assert.True(WaitUntil(Function() Run(Function() box.Focus() AndAlso box.Focused)), "focus")
        Dim press = Sub(key As Char) GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(key)})
        Run(Sub()
                press(text(0))
                box.Text = text
                press(ChrW(Keys.Enter))
            End Sub)
    End Sub

    ''' <summary>Opens the page named as Main's tree does, and returns it.</summary>
    Public Function Page(Of T As Form)(name As String) As T
        Return Run(Function()
                       MainWindow.SelectForm(name, True)
                       Return Application.OpenForms.OfType(Of T).First()
                   End Function)
    End Function

    ''' <summary>Connects to the stand-in drive through Communication, as a user does; waits for the heartbeat.</summary>
    Public Sub Connect()
        If Run(Function() ComLib.RS232Agent.Instance.IsConnected) Then Return
        Dim form = Page(Of Communication)("Communication")
        Run(Sub()
                form.cbbPort.SelectedIndex = form.cbbPort.FindStringExact(Path.Combine(Dir, "ttyHOST"))
                form.btnConnect.PerformClick()
            End Sub)
        Assert.True(WaitUntil(Function() Run(Function() form.btnDisconnect.Enabled), 30), "connect")
        ' The drive's identity and then the units are read once the link is up; a page opened
        ' before they are in cancels the unit reads (ModuleDataReader.clearRequestAndReceive).
        WaitUntil(Function() Quiet() AndAlso Quiet())
    End Sub

    ''' <summary>No request to the drive waits to be sent or answered (looked at 200 ms after the call, on the UI thread).</summary>
    Public Function Quiet() As Boolean
        Thread.Sleep(200)
        Return Run(Function() ComLib.RS232Agent.Instance.getOutQueueCount() = 0 AndAlso ComLib.RS232Agent.Instance.getTempArrayCount().StartsWith("0 "))
    End Function
End Module
