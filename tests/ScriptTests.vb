Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib

''' <summary>
''' The Script page and the IL editor, opened from Main's tree and driven through their own
''' handlers: a motion script edited, saved and opened again; written to the stand-in drive's flash
''' and read back; run, paused, stepped and stopped there; an IL program compiled, written with a
''' breakpoint and loaded back; and a step the page's variable rights refuse.
''' </summary>
Public Class ScriptTests
    Implements IDisposable

    ''' <summary>Leaves Communication as the current page, as the other tests expect.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Page(Of Communication)("Communication")
    End Sub

#Region "Helpers"
    Private Shared ReadOnly Files As String = Directory.CreateDirectory(Path.Combine(Dir, "script")).FullName

    ''' <summary>Answers the program's warning, once it shows, with OK or Cancel; returns its text.</summary>
    Private Shared Function Answer(Optional ok As Boolean = True) As String
        Dim warning = CType(Shown("MyWarning"), MyWarning)
        Assert.NotNull(warning)
        Return Run(Function()
                       Dim text = warning.lblWarnMsg.Text
                       If ok Then warning.OK_Button.PerformClick() Else warning.Cancel_Button.PerformClick()
                       Return text
                   End Function)
    End Function

    ''' <summary>Clicks without waiting, for what opens a dialog.</summary>
    Private Shared Sub ClickLater(click As Action)
        Run(Sub() MainWindow.BeginInvoke(click))
    End Sub

    ''' <summary>Clicks the function tree's node as a mouse does: it is selected, then NodeMouseClick.</summary>
    Private Shared Sub PickFunction(form As Script, name As String)
        Run(Sub()
                Dim node = form.TreeView_FunctionTree.Nodes.Find(name, True)(0)
                form.TreeView_FunctionTree.SelectedNode = node
                GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.TreeView_FunctionTree, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0)})
            End Sub)
    End Sub

    ''' <summary>The current script tab's steps as the list shows them.</summary>
    Private Shared Function Steps(form As Script) As String()
        Return Run(Function() form.TabControl_ScriptNumber.SelectedTab.Controls.OfType(Of ListView)().First().Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())
    End Function

    ''' <summary>Selects only the step at index of the current tab.</summary>
    Private Shared Sub SelectStep(form As Script, index As Integer)
        Run(Sub()
                Dim list = form.TabControl_ScriptNumber.SelectedTab.Controls.OfType(Of ListView)().First()
                list.SelectedItems.Clear()
                list.Items(index).Selected = True
            End Sub)
    End Sub

    ''' <summary>The Script page offline, with a new, blank script.</summary>
    Private Shared Function NewScript() As Script
        Dim link = Page(Of Communication)("Communication")
        If Run(Function() RS232Agent.Instance.IsConnected) Then Run(Sub() link.btnDisconnect.PerformClick())
        Assert.True(WaitUntil(Function() Not Run(Function() RS232Agent.Instance.IsConnected)))
        Dim form = Page(Of Script)("Script")
        Run(Sub() form.tsbNewScript.PerformClick())
        Return form
    End Function

    ''' <summary>
    ''' The Script page connected with a blank script, once its activation has read the drive; its
    ''' offer to load the code already in flash is declined.
    ''' </summary>
    Private Shared Function ConnectedScript() As Script
        Connect()
        Run(Sub()
                MainWindow.SelectForm("Communication", True)
                Application.OpenForms.OfType(Of Script)().FirstOrDefault()?.Initialize()
            End Sub)
        Dim form = Page(Of Script)("Script")
        WaitUntil(Function()
                      If Shown("MyWarning", 0) IsNot Nothing Then Answer(False)
                      Return Run(Function() form.Ini_Operator)
                  End Function, 20)
        Assert.True(Run(Function() form.Ini_Operator), "activated")
        Return form
    End Function

    ''' <summary>Adds a position move to 10 and a 100 ms wait to the page's script.</summary>
    Private Shared Sub AddMoveAndWait(form As Script)
        PickFunction(form, "Node_PositionMove")
        Run(Sub()
                form.TBox_Position.Text = "10"
                form.btnFunctionAdd.PerformClick()
            End Sub)
        PickFunction(form, "Node_WaitDelayTime")
        Run(Sub()
                form.TBox_WaitTime.Text = "100"
                form.btnFunctionAdd.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Writes the page's script to the drive with Save To ROM, saving its .txt as file, and waits
    ''' until its progress window closes, once the drive has saved the code; Run is then offered.
    ''' </summary>
    Private Shared Sub SaveToRom(form As Script, file As String)
        ClickLater(AddressOf form.tsbSaveToRom.PerformClick)
        ChooseFile(file)
        Assert.NotNull(Shown("Script_SendProgress"))
        Assert.True(WaitUntil(Function() Shown("Script_SendProgress", 0) Is Nothing, 30), "saved to ROM")
        Assert.True(Run(Function() form.tsbRun.Enabled))
    End Sub

    Private Shared Function VmState() As Integer
        Return CInt(ModuleDataReader.GetValueAsync(ODList.fSMCode).Result)
    End Function
#End Region

    <Fact>
    Public Sub StepsEditedThroughThePageSaveAndOpenAgain()
        Dim form = NewScript()
        AddMoveAndWait(form)
        SelectStep(form, 1)
        PickFunction(form, "Node_Label")
        Run(Sub()
                form.TBox_Label.Text = "L1"
                form.btnFunctionInsert.PerformClick()
            End Sub)
        SelectStep(form, 2)
        Run(Sub() form.StripBtn_MoveUp.PerformClick())
        SelectStep(form, 0)
        Run(Sub() form.StripBtn_Copy.PerformClick())
        SelectStep(form, 2)
        Run(Sub() form.StripBtn_Paste.PerformClick())
        SelectStep(form, 0)
        Run(Sub() form.StripBtn_Delete.PerformClick())
        Run(Sub() form.StripBtn_Undo.PerformClick())
        SelectStep(form, 0)
        Run(Sub() form.StripBtn_MoveDown.PerformClick())
        Dim edited = {"1 WaitDelayTime WDT=100", "2 PositionMove RelPos=10 Vel=0 Acc=0 Dec=0 Wait=False", "3 PositionMove RelPos=10 Vel=0 Acc=0 Dec=0 Wait=False", "4 #L1#"}
        Assert.Equal(edited, Steps(form))

        ' A second branch, so the file holds two pages.
        Run(Sub() form.tsbAddScript.PerformClick())
        PickFunction(form, "Node_MotorOff")
        Run(Sub() form.btnFunctionAdd.PerformClick())
        PickFunction(form, "Node_WaitPosition")
        Run(Sub()
                form.TBox_WaitPosPosition.Text = "5"
                form.TBox_WaitPosTimeOut.Text = "500"
                form.btnFunctionAdd.PerformClick()
            End Sub)
        Dim file = Path.Combine(Files, "edited.txt")
        ClickLater(AddressOf form.tsbExport.PerformClick)
        ChooseFile(file)
        Assert.True(WaitUntil(Function() IO.File.Exists(file)))
        Assert.StartsWith("#New 5 Script0 Script0 Version_5 ", IO.File.ReadAllLines(file)(0))

        Run(Sub() form.tsbNewScript.PerformClick())
        Assert.Empty(Steps(form))
        ClickLater(AddressOf form.tsbImport.PerformClick)
        ChooseFile(file)
        Assert.True(WaitUntil(Function() Run(Function() form.TabControl_ScriptNumber.TabCount) = 2))
        Run(Sub() form.TabControl_ScriptNumber.SelectedIndex = 0)
        Assert.Equal(edited.Concat({"5 Script_Exit"}), Steps(form))
        Run(Sub() form.TabControl_ScriptNumber.SelectedIndex = 1)
        Assert.Equal({"1 MotorOff", "2 WaitPosition Pos=5 TOut=500 LEQ"}, Steps(form))
        ' The position wait has a timeout and no jump label: its timeout shows ticked.
        SelectStep(form, 1)
        Assert.True(Run(Function() form.ChkBox_WaitPosTimeOut.Checked AndAlso form.TBox_WaitPosTimeOut.Text = "500"))
    End Sub

    ''' <summary>
    ''' Steps the page refuses with a warning and leaves out: one setting a read-only variable, and
    ''' a conditional jump on "IR" with no register number.
    ''' </summary>
    <Fact>
    Public Sub AStepSettingAReadOnlyVariableIsRefused()
        Dim form = NewScript()
        PickFunction(form, "Node_GetSetRegister")
        Run(Sub()
                form.RadioBt_GSRegSet.Checked = True
                form.TBox_GSRegSetID.Text = "3"
                form.TBox_GSRegSetToVal.Text = "IR1"
            End Sub)
        ClickLater(AddressOf form.btnFunctionAdd.PerformClick)
        Assert.Equal("Parameter ID 3 points to a read only parameter !", Answer())
        Assert.Empty(Steps(form))

        PickFunction(form, "Node_Conditional_Jump_Int")
        Run(Sub()
                form.Combo_CondJumpReg.Text = "IR"
                form.TBox_CondJumpVal.Text = "1"
            End Sub)
        ClickLater(AddressOf form.btnFunctionAdd.PerformClick)
        Assert.Equal("Register should be IR1~IR32 !", Answer())
        Assert.Empty(Steps(form))
    End Sub

    <Fact>
    Public Sub AScriptWrittenToTheDriveReadsBackEqual()
        Dim form = ConnectedScript()
        AddMoveAndWait(form)
        Dim file = Path.Combine(Files, "written.txt")
        SaveToRom(form, file)
        Assert.StartsWith("Script Memory usage: ", Run(Function() form.StatusLabel_Mem.Text))

        Dim readBack = Path.Combine(Files, "read.txt")
        ClickLater(AddressOf form.tsbHelp.PerformClick)
        Assert.Equal("Code in FLASH, load and save to file ?", Answer())
        ChooseFile(readBack, 60)
        Assert.True(WaitUntil(Function() IO.File.Exists(readBack)))
        Assert.Equal(IO.File.ReadAllText(file), IO.File.ReadAllText(readBack))
    End Sub

    <Fact>
    Public Sub RunPauseStepAndStopCommandTheDrivesScript()
        Dim form = ConnectedScript()
        AddMoveAndWait(form)
        SaveToRom(form, Path.Combine(Files, "run.txt"))

        Run(Sub() form.tsbRun.PerformClick())
        Assert.True(WaitUntil(Function() VmState() = 3), "run")
        Assert.False(Run(Function() form.tsbRun.Enabled Or form.btnFunctionAdd.Enabled))
        Run(Sub() form.tsbPause.PerformClick())
        Assert.True(WaitUntil(Function() VmState() = 19), "pause")
        Run(Sub() form.tsbStep.PerformClick())
        Assert.True(WaitUntil(Function() VmState() = 23), "step")
        Run(Sub() form.tsbStop.PerformClick())
        Assert.True(WaitUntil(Function() VmState() = 0), "stop")
        Assert.True(Run(Function() form.tsbRun.Enabled And form.btnFunctionAdd.Enabled And Not form.tsbStop.Enabled))
    End Sub

    <Fact>
    Public Sub AnILProgramCompiledGoesToTheDriveWithItsBreakpointAndLoadsBack()
        Connect()
        Dim form = Page(Of Script_IL_Editor)("Script_IL_Editor")
        Dim program = "MotorOn -4" & vbCrLf & "WaitDelayTime 100" & vbCrLf & "End 0"
        Dim area = Run(Function() CType(form.TabC_Program.SelectedTab.Controls(0), Script_UCProgArea))
        Run(Sub()
                area.tbCont.Text = program
                area.ListBP.SelectedIndex = 1
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(area.ListBP, {EventArgs.Empty})
            End Sub)
        ClickLater(AddressOf form.tsbCompiler.PerformClick)
        ChooseFile(Path.Combine(Files, "il.txt"))
        Assert.True(WaitUntil(Function() Run(Function() form.tbLogM.Text).Contains("3 instruction(s)")))
        ' An edit compiles without being saved first.
        program = program.Replace("End 0", "WaitDelayTime 50" & vbCrLf & "End 0")
        Run(Sub() area.tbCont.Text = program)
        Run(Sub() form.tsbCompiler.PerformClick())
        Assert.Contains("4 instruction(s)", Run(Function() form.tbLogM.Text))

        ' The progress window closes once the drive has saved the code.
        Run(Sub() form.tsbSaveToFLASH.PerformClick())
        Assert.True(WaitUntil(Function() Shown("Script_SendProgress", 0) Is Nothing, 30), "saved")
        Assert.Equal(1.0, CDbl(ModuleDataReader.GetValueAsync(ODList.Virtual_Machine_Control00).Result))

        Run(Sub()
                form.tsbAddScript.PerformClick()
                form.TabC_Program.SelectedIndex = form.TabC_Program.TabCount - 1
                form.tsbLoad.PerformClick()
            End Sub)
        Dim loaded = Run(Function() CType(form.TabC_Program.SelectedTab.Controls(0), Script_UCProgArea))
        Assert.True(WaitUntil(Function() Run(Function() loaded.tbCont.Text) = program, 30), "loaded")

        Run(Sub() form.tsbRun.PerformClick())
        Assert.True(WaitUntil(Function() VmState() = 3), "run")
        Run(Sub() form.tsbStop.PerformClick())
        Assert.True(WaitUntil(Function() VmState() = 0), "stop")

        ' A program that fails to compile leaves nothing to send; Delete with no tab left does nothing.
        Run(Sub()
                loaded.tbCont.Text = "Nonsense 1"
                form.tsbCompiler.PerformClick()
            End Sub)
        Assert.Contains("no byte code written", Run(Function() form.tbLogM.Text))
        ClickLater(AddressOf form.tsbSaveToFLASH.PerformClick)
        Assert.Equal("File should compile first.", Answer())
        Run(Sub()
                While form.TabC_Program.TabCount > 0
                    form.tsbDeleteScript.PerformClick()
                End While
                form.tsbDeleteScript.PerformClick()
                form.tsbAddScript.PerformClick()
            End Sub)
    End Sub
End Class
