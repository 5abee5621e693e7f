' Validates what the user types into the script editor's step fields and manages the script
' branches shown as tabs. The small prefix helpers split an operand such as "IR5" or "FR3" into a
' register kind and number. The Check_ functions read combo boxes and text boxes, show a warning
' through ShowWarning and return False on the first rule that fails. The branch handlers keep
' TabPage_List and TabControl_ScriptNumber aligned index for index. Each ScriptTabPage holds
' parallel per-step data: arrayFunc and TruePage have one slot per step, and arrayParam has eight
' slots per step starting at 8 * step. Moving a step pushes an Operator_t onto Operate_Stack and
' empties Forward_Stack.
Imports System.Runtime.CompilerServices
Imports GUI_TC1_ver_0_5.ComLib
Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate


    ''' <summary>
    ''' Returns "1" when the text starts with IR in any letter case, and "0" otherwise. Mid never
    ''' throws on short input, so "I" or an empty string simply yields "0". For example, "ir7" gives
    ''' "1".
    ''' </summary>
    Private Function IROrNum(ByVal Text As String) As String
        Dim temp As String
        temp = Mid(Text.ToUpper, 1, 2)
        If temp = "IR" Then
            Return ("1")
        Else
            Return ("0")
        End If
    End Function
    ''' <summary>
    ''' The prefix test uses the upper-cased text, but the returned remainder comes from the
    ''' original text, so "fr12" and "FR12" both give "12". Any other text gives "0".
    ''' </summary>
    Private Function FROrNum(ByVal Text As String) As String
        Dim temp As String
        temp = Mid(Text.ToUpper, 1, 2)
        If temp = "FR" Then
            Return (Mid(Text, 3))
        Else
            Return ("0")
        End If
    End Function
    ''' <summary>
    ''' Strips an IR prefix if one is present and otherwise passes the text through. For example,
    ''' "IR4" gives "4" and "25" gives "25".
    ''' </summary>
    Private Function IRCorrespond(ByVal Text As String) As String
        Dim temp As String
        temp = Mid(Text.ToUpper, 1, 2)
        If temp = "IR" Then
            Return (Mid(Text, 3))
        Else
            Return (Text)
        End If
    End Function
    ''' <summary>
    ''' Unlike the helpers above, this prefix match is case-sensitive, so "ir4" gives "". Float
    ''' register numbers are shifted up by SCRIPTNUM, so FR3 becomes 3 + SCRIPTNUM. When both kinds
    ''' have passed the 1..SCRIPTNUM check, IR and FR numbers therefore land in separate ranges. A
    ''' non-numeric tail makes Val return 0, which yields SCRIPTNUM itself.
    ''' </summary>
    Private Function REGCorrespond(ByVal Text As String) As String
        Dim temp As String
        temp = Mid(Text, 1, 2)
        Select Case temp
            Case "IR"
                Return (Mid(Text, 3))
            Case "FR"
                Return ((Val(Mid(Text, 3)) + SCRIPTNUM).ToString)
            Case Else
                Return ("")
        End Select
    End Function
    ''' <summary>
    ''' Maps the operand kind to a code: IR is "1", FR is "2" and anything else is "0". The match is
    ''' case-sensitive.
    ''' </summary>
    Private Function TypeCorrespond(ByVal Text As String) As String
        Dim temp As String
        temp = Mid(Text, 1, 2)
        Select Case temp
            Case "IR"
                Return ("1")
            Case "FR"
                Return ("2")
            Case Else
                Return ("0")
        End Select
    End Function
    ''' <summary>
    ''' Mirrors IRCorrespond for the FR prefix. For example, "FR9" gives "9" and "3.5" passes
    ''' through unchanged.
    ''' </summary>
    Private Function FRCorrespond(ByVal Text As String) As String
        Dim temp As String
        temp = Mid(Text.ToUpper, 1, 2)
        If temp = "FR" Then
            Return (Mid(Text, 3))
        Else
            Return (Text)
        End If
    End Function
    ''' <summary>
    ''' The register combo is checked only when its text starts with IR. Empty text or a plain
    ''' number skips straight to the value check. An IR entry whose number is outside 1..SCRIPTNUM,
    ''' such as "IR0", stops here with a warning.
    ''' </summary>
    Private Function Check_IntJump() As Boolean
        Dim chk, TempStr As String
        Dim rtn As Boolean = False
        Dim RegNum As Short
        chk = Combo_CondJumpReg.Text.ToUpper
        If chk.Length >= 2 Then
            If chk.Substring(0, 2) = "IR" Then
                ' Text after IR that is not a number, e.g. "IR" alone or "IRX", leaves RegNum at 0
                ' and fails the range check.
                Short.TryParse(chk.Substring(2), RegNum)
                If RegNum >= 1 And RegNum <= SCRIPTNUM Then
                    rtn = True
                Else
                    ShowWarning(Me, "Register should be IR1~IR32 !", True, "Warning")
                    Return (False)
                End If
            End If
        End If
        ' The comparison value must pass IsNumeric. It then gets a separate Int32 range check.
        chk = TBox_CondJumpVal.Text.ToUpper
        If IsNumeric(chk) Then
            rtn = True
        Else
            ShowWarning(Me, "Value should be integer number !", True, "Warning")
            Return (False)
        End If
        ' A numeric value such as "3000000000" passes IsNumeric but is rejected here, because Val
        ' returns a Double that can exceed the Int32 bounds.
        If (Val(chk) > Int32.MaxValue) Or (Val(chk) < Int32.MinValue) Then ShowWarning(Me, "Value should be integer between -2147483648~2147483647 !", True, "Warning") : Return (False)
        Return (rtn)
    End Function
    ''' <summary>
    ''' Accepts a valid IR register when IsReg is set, and otherwise falls through to the number
    ''' rules when IsNumber is set. COMBO is only read. If IsNumber is False and the register test
    ''' fails, for example an out-of-range "IR99", the function returns False without showing any
    ''' warning.
    ''' </summary>
    Private Function Check_IntRegCombo(ByRef COMBO As ComboBox, ByVal OUTTEXT As String, ByVal IsReg As Boolean, ByVal IsNumber As Boolean) As Boolean
        Dim RegNum As Short
        Dim chk As String
        chk = COMBO.Text.ToUpper
        If IsReg Then
            If chk.Length >= 2 Then
                If chk.Substring(0, 2) = "IR" Then
                    Short.TryParse(chk.Substring(2), RegNum)
                    If RegNum >= 1 And RegNum <= SCRIPTNUM Then
                        Return (True)
                    End If
                End If
            End If
        End If
        If IsNumber Then
            If IsNumeric(chk) Then
                ' A numeric entry is accepted only if it also fits in Int32.
                If (Val(chk) > Int32.MaxValue) Or (Val(chk) < Int32.MinValue) Then ShowWarning(Me, OUTTEXT + " should be integer between -2147483648~2147483647 !", True, "Warning") : Return (False)
                Return (True)
            Else
                ShowWarning(Me, OUTTEXT + " should be integer number Or IR1~IR32.", True, "Warning")
                ' Val reads only the leading digits of non-numeric text, so "99999999999abc"
                ' triggers this second range warning after the first one, while "abc" does not.
                If (Val(chk) > Int32.MaxValue) Or (Val(chk) < Int32.MinValue) Then ShowWarning(Me, OUTTEXT + " should be integer between -2147483648~2147483647 !", True, "Warning")
                Return (False)
            End If
        End If
        Return (False)
    End Function
    ''' <summary>
    ''' Same flow as Check_IntJump, but for an FR register and a float value. The value has no range
    ''' check here.
    ''' </summary>
    Private Function Check_FloatJump() As Boolean
        Dim chk As String
        Dim RegNum As Short
        Dim rtn As Boolean = False
        chk = Combo_CondJpFloatReg.Text.ToUpper
        If chk.Length >= 2 Then
            If chk.Substring(0, 2) = "FR" Then
                Short.TryParse(chk.Substring(2), RegNum)
                If RegNum >= 1 And RegNum <= SCRIPTNUM Then
                    rtn = True
                Else
                    ShowWarning(Me, "Register should be FR1~FR32 !", True, "Warning")
                    Return (False)
                End If
            End If
        End If
        chk = TBox_CondJpFloatVal.Text.ToUpper
        If IsNumeric(chk) Then
            rtn = True
        Else
            ShowWarning(Me, "Value should be a float number !", True, "Warning")
            Return (False)
        End If
        Return (rtn)
    End Function
    ''' <summary>
    ''' The float counterpart of Check_IntRegCombo. A numeric entry is accepted without any range
    ''' check. When IsNumber is False and no valid FR register is found, rtn stays False and no
    ''' warning is shown.
    ''' </summary>
    Private Function Check_FloatRegCombo(ByRef COMBO As ComboBox, ByVal OUTTEXT As String, ByVal IsReg As Boolean, ByVal IsNumber As Boolean) As Boolean
        Dim RegNum As Short
        Dim chk As String
        Dim rtn As Boolean = False

        chk = COMBO.Text.ToUpper
        If IsReg Then
            If chk.Length >= 2 Then
                If chk.Substring(0, 2) = "FR" Then
                    Short.TryParse(chk.Substring(2), RegNum)
                    If RegNum >= 1 And RegNum <= SCRIPTNUM Then
                        Return (True)
                    End If
                End If
            End If
        End If
        If IsNumber Then
            If IsNumeric(chk) Then
                rtn = True
            Else
                ShowWarning(Me, OUTTEXT + " should be FR1~FR32 or a float number !", True, "Warning")
                Return (False)
            End If
        End If
        Return (rtn)
    End Function
    ''' <summary>
    ''' Rejects a new label that contains a space, or one that matches an existing label in
    ''' Label_List after trimming. With an empty Label_List, the loop runs zero times and the label
    ''' is accepted. Trimming only affects the stored labels, because the new text has already been
    ''' checked for spaces.
    ''' </summary>
    Private Function Check_LabelIndependent() As Boolean
        Dim LabelNum As Integer
        LabelNum = Label_List.Count - 1
        If TBox_Label.Text.Contains(" ") Then ShowWarning(Me, "Label text can't contain space !", True, "Warning") : Return (False)
        For i As Integer = 0 To LabelNum
            If Trim(Label_List(i).Label) = Trim(TBox_Label.Text) Then ShowWarning(Me, "Label text can't repeat !", True, "Warning") : Return (False)
        Next
        Return (True)
    End Function
    Private Function Check_GetAuthority(ByRef TBox As TextBox, ByVal RegBox As TextBox) As Boolean
        ' For checking the authority of getting parameter value.
        Dim ParaID As Integer = 0
        Dim rtn As Boolean = False
        Dim PID As String

        ' Text containing "0x" is read as hexadecimal through H2D, and anything else is read
        ' through Val. Parameter IDs are 1-based, which is why VariableArray is indexed at ParaID
        ' - 1.
        PID = TBox.Text
        If PID.Contains("0x") Then
            ParaID = H2D(TBox.Text)
        Else
            ParaID = Val(TBox.Text)
        End If
        ' The register box decides which parameter type is required. If its text starts with
        ' neither IR nor FR, rtn stays False and no warning is shown.
        Select Case Mid(RegBox.Text.ToUpper, 1, 2)
            Case "IR"
                If Not parameterRecord.VariableArray(ParaID - 1).Type = Script_VM_Variable.VType.INT Then
                    rtn = False
                    ShowWarning(Me, "Parameter ID " & PID & " don't point to a integer paramter !", True, "Warning")
                Else
                    rtn = True
                End If
            Case "FR"
                If Not parameterRecord.VariableArray(ParaID - 1).Type = Script_VM_Variable.VType.FLOAT Then
                    rtn = False
                    ShowWarning(Me, "Parameter ID " & PID & " don't point to a integer paramter !", True, "Warning")
                Else
                    rtn = True
                End If
        End Select
        Return rtn
    End Function
    ''' <summary>
    ''' Setting a parameter needs two checks, in this order: first the parameter must be ReadWrite,
    ''' and only then must its type match the register box.
    ''' </summary>
    Private Function Check_SetAuthority(ByRef TBox As TextBox, ByVal RegBox As TextBox) As Boolean
        ' For checking the authority of setting parameter value.
        Dim ParaID As Integer = 0
        Dim rtn As Boolean = False
        Dim PID As String

        PID = TBox.Text
        If PID.Contains("0x") Then
            ParaID = H2D(TBox.Text)
        Else
            ParaID = Val(TBox.Text)
        End If
        If parameterRecord.VariableArray(ParaID - 1).RW = Script_VM_Variable.RWAuthority.ReadWrite Then rtn = True
        If Not rtn Then
            ShowWarning(Me, "Parameter ID " & PID & " points to a read only parameter !", True, "Warning")
            Return rtn
        Else
            ' Check if paramter is integer/float
            Select Case Mid(RegBox.Text.ToUpper, 1, 2)
                Case "IR"
                    If Not parameterRecord.VariableArray(ParaID - 1).Type = Script_VM_Variable.VType.INT Then
                        rtn = False
                        ShowWarning(Me, "Parameter ID " & PID & " doesn't point to a integer paramter !", True, "Warning")
                    Else
                        rtn = True
                    End If
                Case "FR"
                    If Not parameterRecord.VariableArray(ParaID - 1).Type = Script_VM_Variable.VType.FLOAT Then
                        rtn = False
                        ShowWarning(Me, "Parameter ID " & PID & " doesn't point to a float paramter !", True, "Warning")
                    Else
                        rtn = True
                    End If
            End Select
            Return rtn
        End If
    End Function
    ''' <summary>
    ''' Returns True only when the operator is "/" and the divisor is a numeric zero, such as "0" or
    ''' "0.0". A non-numeric divisor, for example a register name, cannot be judged while editing
    ''' and gives False. Any other operator falls off the end of the function and returns the
    ''' default False.
    ''' </summary>
    Private Function Check_DivideByZero(ByVal OP As String, ByVal Divisor As String) As Boolean
        If Not IsNumeric(Divisor) Then Return False    ' Not a numeric.
        If OP = "/" And Val(Divisor) = 0 Then
            ShowWarning(Me, "Divisor is zero!", True, "Warning")
            Return True
        End If
    End Function
    ''' <summary>
    ''' Walks the string from right to left, and i - 1 is the power of 16 for the current character.
    ''' For "0x1F", F adds 15, 1 adds 16, x matches no case, and 0 adds nothing, for a total of 31.
    ''' Only the digits 0-9 and the upper-case letters A-F contribute. Every other character,
    ''' including lower-case letters, is skipped.
    ''' </summary>
    Private Function H2D(ByVal hex As String) As UShort
        ' For translating Hex to Dec
        Dim intTemp As UShort = 0
        Dim i As Integer
        For i = 1 To Len(hex)
            Select Case Mid(hex, Len(hex) - i + 1, 1)
                Case "0"
                    intTemp = intTemp + (16 ^ (i - 1)) * 0
                Case "1"
                    intTemp = intTemp + (16 ^ (i - 1)) * 1
                Case "2"
                    intTemp = intTemp + (16 ^ (i - 1)) * 2
                Case "3"
                    intTemp = intTemp + (16 ^ (i - 1)) * 3
                Case "4"
                    intTemp = intTemp + (16 ^ (i - 1)) * 4
                Case "5"
                    intTemp = intTemp + (16 ^ (i - 1)) * 5
                Case "6"
                    intTemp = intTemp + (16 ^ (i - 1)) * 6
                Case "7"
                    intTemp = intTemp + (16 ^ (i - 1)) * 7
                Case "8"
                    intTemp = intTemp + (16 ^ (i - 1)) * 8
                Case "9"
                    intTemp = intTemp + (16 ^ (i - 1)) * 9
                Case "A"
                    intTemp = intTemp + (16 ^ (i - 1)) * 10
                Case "B"
                    intTemp = intTemp + (16 ^ (i - 1)) * 11
                Case "C"
                    intTemp = intTemp + (16 ^ (i - 1)) * 12
                Case "D"
                    intTemp = intTemp + (16 ^ (i - 1)) * 13
                Case "E"
                    intTemp = intTemp + (16 ^ (i - 1)) * 14
                Case "F"
                    intTemp = intTemp + (16 ^ (i - 1)) * 15
            End Select
        Next i
        H2D = intTemp
    End Function
    ''' <summary>
    ''' Delegates the whole work of writing the edited step to WriteStepText.
    ''' </summary>
    Private Sub Button_FunctionAdd_Click(sender As Object, e As EventArgs) Handles btnFunctionAdd.Click
        WriteStepText()
    End Sub
    ''' <summary>
    ''' A new branch can only be added after the newest branch has at least one step. That branch is
    ''' closed with a Script_Exit step before the new page is created.
    ''' </summary>
    Private Sub StripButton_AddScript_Click(sender As Object, e As EventArgs) Handles tsbAddScript.Click
        ' This is for adding a new script branch.
        Dim SptID, SptTxt, SptName As String
        Dim CurrentIndex As Integer

        ' Check the capability of tabpage list.'
        If TabPage_List.Count > 31 Then
            ShowWarning(Me, "Maximum script branches are reached.", True, "Warning")
            Return
        End If

        Dim TempScript As ScriptTabPage
        Dim TempItem As New ListViewItem

        ' Last ScriptTabPage is the latest one.
        TempScript = TabPage_List(TabPage_List.Count - 1)

        ' Check if the table is empty.
        If TempScript.StepSize = 0 Then ShowWarning(Me, "The latest table page is still blank.", True, "Warning") : Exit Sub

        ' If the newest branch already ends in Script_Exit 1 or End 1, only arrayFunc is
        ' rewritten, to Script_Exit 1. No step is appended in that case.
        If TempScript.arrayFunc(TempScript.StepSize - 1) = "Script_Exit 1" Or
            TempScript.arrayFunc(TempScript.StepSize - 1) = "End 1" Then
            TempScript.arrayFunc(TempScript.StepSize - 1) = "Script_Exit 1"
            ' Names follow the page count, so a list holding Script0..Script2 produces Script3.
            SptID = "Script" + (TabPage_List.Count).ToString  ' Add additional script.
            SptTxt = "Script" + (TabPage_List.Count).ToString  ' Add additional script.
            AddSptPage(SptID, SptTxt)
        Else
            ' Save current content to array.
            CurrentIndex = TempScript.StepSize
            TempScript.arrayFunc(CurrentIndex) = "Script_Exit 1"
            TempScript.arrayParam(8 * CurrentIndex + 0) = "0"
            TempScript.arrayParam(8 * CurrentIndex + 1) = ""
            TempScript.arrayParam(8 * CurrentIndex + 2) = ""
            TempScript.arrayParam(8 * CurrentIndex + 3) = ""
            TempScript.arrayParam(8 * CurrentIndex + 4) = ""
            TempScript.arrayParam(8 * CurrentIndex + 5) = ""
            TempScript.arrayParam(8 * CurrentIndex + 6) = ""
            TempScript.arrayParam(8 * CurrentIndex + 7) = ""
            TempScript.StepSize += 1
            ' After the increment, StepSize equals the 1-based number of the new step. For
            ' example, a branch with 5 steps shows "6 Script_Exit".
            SptName = TempScript.StepSize.ToString + " " + "Script_Exit"
            TempItem.Text = ""
            TempItem.ForeColor = Color.Brown
            TempItem.SubItems.Add(SptName)
            ' StateImageIndex 0 means the row shows no breakpoint icon. The move code treats index
            ' 1 as a breakpoint.
            TempItem.StateImageIndex = 0
            TempScript.FunctionText.Items.Add(TempItem)
            ' Add into list.
            TabPage_List(TabPage_List.Count - 1) = TempScript

            SptID = "Script" + (TabPage_List.Count).ToString  ' Add additional script.
            SptTxt = "Script" + (TabPage_List.Count).ToString  ' Add additional script.

            AddSptPage(SptID, SptTxt)
        End If
    End Sub
    ''' <summary>
    ''' Builds a ScriptTabPage with an empty step table and appends it to TabPage_List before adding
    ''' its page to the tab control. This keeps the list index and the tab index equal. The new page
    ''' becomes the selected tab, and its caption is copied into TBox_SptName.
    ''' </summary>
    Private Sub AddSptPage(ByVal SptName As String, ByVal SptTxt As String)
        Dim tempdata As ScriptTabPage
        tempdata = New ScriptTabPage

        tempdata.Page = New TabPage()
        tempdata.Page.Text = SptTxt
        tempdata.Name = SptName
        tempdata.StepSize = 0
        tempdata.LastShow = 0

        ' [SPLITE] Add "Step" into listview, put this listview into the tabpage.
        tempdata.FunctionText = New ListView
        tempdata.FunctionText.Location = New Point(3, 3)
        tempdata.FunctionText.Size = New Point(190, 196)
        tempdata.FunctionText.Dock = DockStyle.Fill
        tempdata.FunctionText.StateImageList = ImageList_Break
        tempdata.FunctionText.View = View.Details
        ' The narrow first column carries the breakpoint state icon from ImageList_Break. The
        ' second column shows the numbered step text.
        tempdata.FunctionText.Columns.Add("", 24, HorizontalAlignment.Left)
        tempdata.FunctionText.Columns.Add("Steps", 510, HorizontalAlignment.Left)
        tempdata.FunctionText.FullRowSelect = True

        tempdata.Page.Controls.Add(tempdata.FunctionText)

        ' Add the event handler if selected changed.
        RemoveHandler tempdata.FunctionText.ItemSelectionChanged, AddressOf ListView_Step_SelectedIndexChanged
        AddHandler tempdata.FunctionText.ItemSelectionChanged, AddressOf ListView_Step_SelectedIndexChanged
        ' Add the event handler for backspace.
        RemoveHandler tempdata.FunctionText.KeyDown, AddressOf ListView_Step_KeyDown
        AddHandler tempdata.FunctionText.KeyDown, AddressOf ListView_Step_KeyDown
        ' Add event handler for double click.
        RemoveHandler tempdata.FunctionText.MouseDoubleClick, AddressOf ListView_Step_MouseDoubleClick
        AddHandler tempdata.FunctionText.MouseDoubleClick, AddressOf ListView_Step_MouseDoubleClick

        ' The per-step arrays are allocated together: arrayFunc and TruePage have 257 elements,
        ' and arrayParam has 2049 elements for its eight-slots-per-step layout.
        tempdata.arrayFunc = New String(256) {}
        tempdata.arrayParam = New String(2048) {}
        tempdata.TruePage = New Step_t(256) {}
        TabPage_List.Add(tempdata)
        tabControlAdd(TabControl_ScriptNumber, tempdata.Page)
        TabControl_ScriptNumber.SelectedIndex = TabPage_List.Count - 1
        Me.TBox_SptName.Text = tempdata.Page.Text
    End Sub
    ''' <summary>
    ''' Deletes the selected branch from TabPage_List and from the tab pages at the same index,
    ''' which keeps the two aligned. Nothing happens if only one branch exists or if the first
    ''' branch is selected.
    ''' </summary>
    Private Sub StripButton_DeleteScript_Click(sender As Object, e As EventArgs) Handles tsbDeleteScript.Click
        Dim SCRIPTLeng As Integer = TabPage_List.Count
        Dim SCRIPTIndex As Integer

        ' "0" is not allowed to be deleted.
        If SCRIPTLeng = 1 Then Return
        SCRIPTIndex = Me.TabControl_ScriptNumber.SelectedIndex
        If SCRIPTIndex = 0 Then Return

        TabPage_List.RemoveAt(SCRIPTIndex)
        TabControl_ScriptNumber.TabPages.RemoveAt(SCRIPTIndex)

        ' Re-arrage the Id of each tabpage.
        Dim tempdata As New ScriptTabPage

        ' Only Name is renumbered to match the new index; tab captions keep their text. For
        ' example, deleting Script1 from Script0..Script2 renames the old Script2 to Script1.
        For i As Integer = 0 To TabPage_List.Count - 1
            tempdata = TabPage_List(i)
            tempdata.Name = "Script" + (i).ToString
            TabPage_List(i) = tempdata
        Next
    End Sub
    ''' <summary>
    ''' When connected, the register values are refreshed before the viewer is shown. Otherwise the
    ''' viewer keeps whatever it showed last. If the viewer is already open, it is brought to the
    ''' front.
    ''' </summary>
    Private Sub ToolBtn_Viewer_Click(sender As Object, e As EventArgs) Handles tsbViewer.Click
        If flag_ConnectStatus Then
            UpdateRegister()
        Else
            ' Show last value.
        End If

        ' Show dialog.
        If viewer.Visible Then
            viewer.BringToFront()
        End If
        viewer.Show()
    End Sub
    ''' <summary>
    ''' Copies 32 IR/FR pairs into viewer rows 0 to 31, one row per register index.
    ''' </summary>
    Private Sub GetRegisterValue()
        For i As Integer = 0 To 31
            viewer.UpdateRow(i, IR(i), FR(i))
        Next
    End Sub
    ''' <summary>
    ''' Swaps the single selected step with the step above it, both in the ListView and in every
    ''' per-step array. It then records the move for undo. It does nothing if no step is selected,
    ''' the first row is selected, or the step is a Script_Exit or End step.
    ''' </summary>
    Private Sub StripButton_MoveUp_Click(sender As Object, e As EventArgs) Handles StripBtn_MoveUp.Click

        Dim TempScript As ScriptTabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        Dim TempChar As String
        Dim TempBool As Boolean
        Dim [Operator] As Operator_t
        Dim FirstSelect As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem()
        Dim SecondSelect As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem()

        ' Start to move step up.
        If TempScript.FunctionText.SelectedItems.Count > 0 Then
            If TempScript.FunctionText.SelectedItems.Count > 1 Then
                ' If there is more than one selected.
                ShowWarning(Me, "Move up operator only can select a step.", True, "Warning")
                Return
            End If

            ' Get index
            Dim SelectIndex As Integer = TempScript.FunctionText.SelectedIndices(0)

            If SelectIndex = 0 Then Exit Sub    ' If first one selected, then return

            ' 2016.03.17 Can not move up Exit.
            If (TempScript.arrayFunc(SelectIndex) = "Script_Exit 1") Then ' Can not move up...
                Exit Sub
            End If
            If (TempScript.arrayFunc(SelectIndex) = "End 1") Then ' Can not move up...
                Exit Sub
            End If

            ' If break exist, then move together.
            If TempScript.FunctionText.Items(SelectIndex - 1).StateImageIndex = 1 Then
                SecondSelect.StateImageIndex = 1 ' Move down 1 step
            End If
            If TempScript.FunctionText.Items(SelectIndex).StateImageIndex = 1 Then
                FirstSelect.StateImageIndex = 1  ' Move up 1 step
            End If

            Dim COLM() As String
            Dim intColumnIndex As Integer
            COLM = Split(TempScript.FunctionText.Items(SelectIndex).SubItems(1).Text, Chr(32))
            ' The displayed text starts with the step number and a space. Mid from Len(number) + 2
            ' keeps only the text after them. For example, with SelectIndex 3, "4 Delay 100"
            ' becomes "3 Delay 100", and the row above, "3 ...", becomes "4 ...".
            intColumnIndex = Len(COLM(0)) + 2   ' From text.
            TempChar = (SelectIndex).ToString + " " + Mid(TempScript.FunctionText.Items(SelectIndex).SubItems(1).Text, intColumnIndex)
            FirstSelect.SubItems.Add(TempChar)

            ' Next step
            COLM = Split(TempScript.FunctionText.Items(SelectIndex - 1).SubItems(1).Text, Chr(32))
            intColumnIndex = Len(COLM(0)) + 2   ' From text.
            TempChar = (SelectIndex + 1).ToString + " " + Mid(TempScript.FunctionText.Items(SelectIndex - 1).SubItems(1).Text, intColumnIndex)
            SecondSelect.SubItems.Add(TempChar)

            ' With SelectIndex 3, the two inserts put the new rows at 2 and 3 and push the old
            ' rows to 4 and 5. Removing index 4 twice then deletes both originals.
            TempScript.FunctionText.Items.Insert(SelectIndex - 1, FirstSelect)
            TempScript.FunctionText.Items.Insert(SelectIndex, SecondSelect)
            TempScript.FunctionText.Items.RemoveAt(SelectIndex + 1)
            TempScript.FunctionText.Items.RemoveAt(SelectIndex + 1)

            ' Start to move step
            TempChar = TempScript.arrayFunc(SelectIndex - 1)
            TempScript.arrayFunc(SelectIndex - 1) = TempScript.arrayFunc(SelectIndex)
            TempScript.arrayFunc(SelectIndex) = TempChar

            TempChar = TempScript.TruePage(SelectIndex - 1).JumpTO
            TempScript.TruePage(SelectIndex - 1).JumpTO = TempScript.TruePage(SelectIndex).JumpTO
            TempScript.TruePage(SelectIndex).JumpTO = TempChar

            TempBool = TempScript.TruePage(SelectIndex - 1).BreakPoint
            TempScript.TruePage(SelectIndex - 1).BreakPoint = TempScript.TruePage(SelectIndex).BreakPoint
            TempScript.TruePage(SelectIndex).BreakPoint = TempBool

            For i As Integer = 0 To 7
                TempChar = TempScript.arrayParam(8 * (SelectIndex - 1) + i)
                TempScript.arrayParam(8 * (SelectIndex - 1) + i) = TempScript.arrayParam(8 * SelectIndex + i)
                TempScript.arrayParam(8 * SelectIndex + i) = TempChar
            Next

            ' EOP
            TempScript.FunctionText.Items(SelectIndex - 1).Selected = True
            TabPage_List(TabControl_ScriptNumber.SelectedIndex) = TempScript

            ' Add stack.
            [Operator] = New Operator_t
            [Operator].SptSelectIndex = TabControl_ScriptNumber.SelectedIndex
            [Operator].PopN = 1
            ' ColumnL holds the original index, where the step that moved down now sits, and Func
            ' holds that step's function after the swap. The parameter fields stay blank because a
            ' move changes no step data.
            [Operator].ColumnL = SelectIndex
            [Operator].Func = TempScript.arrayFunc(SelectIndex)

            [Operator].Operate = "MoveUp"
            [Operator].Back_Param1 = ""
            [Operator].Back_Param2 = ""
            [Operator].Back_Param3 = ""
            [Operator].Back_Param4 = ""
            [Operator].Back_Param5 = ""
            [Operator].Back_Param6 = ""
            [Operator].Back_Param7 = ""
            [Operator].Back_Param8 = ""
            [Operator].Forth_Param1 = ""
            [Operator].Forth_Param2 = ""
            [Operator].Forth_Param3 = ""
            [Operator].Forth_Param4 = ""
            [Operator].Forth_Param5 = ""
            [Operator].Forth_Param6 = ""
            [Operator].Forth_Param7 = ""
            [Operator].Forth_Param8 = ""
            [Operator].Back_JumpTo = ""
            [Operator].Forth_JumpTo = ""
            [Operator].Back_BreakPoint = False
            [Operator].Forth_BreakPoint = False

            Operate_Stack.Push([Operator])   ' Add into undo stack.
            If StripBtn_Undo.Enabled = False Then StripBtn_Undo.Enabled = True
            ' Any edit marks the script as unsaved. While connected, it also enables saving to ROM
            ' and disables Run and Step.
            askSaveFile = True         ' The script is not saved.
            If flag_ConnectStatus Then
                ToolStripButtonEnabled(Me, tsbSaveToRom, True)  ' Every operation will enable this button.
                ToolStripButtonEnabled(Me, tsbRun, False)  ' Every operation will disable Run/Step options.
                ToolStripButtonEnabled(Me, tsbStep, False)
            End If


            ' Clear forward stack
            If Forward_Stack.Count > 0 Then
                Forward_Stack.Clear()
                StripBtn_CaclUndo.Enabled = False
            End If

        End If
    End Sub
End Class
