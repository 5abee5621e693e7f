' Marshals reads and writes of Windows Forms, ToolStrip, DataGridView and Chart properties onto
' the thread that owns each control, and draws the Bode, bandwidth and trace plots on the charts.
' Nearly every helper checks InvokeRequired and, if set, calls itself again through the control's
' Invoke with the same arguments, so the second run takes the direct branch on the UI thread.
' Errors in that marshalled call are handled in one of three ways, depending on the helper: passed
' to DBG, discarded by an empty Catch, or, where there is no Try, propagated to the caller. The
' chart helpers work as a set: plotting copies the current series into a "Pre" series before
' rebinding, and the selection handlers zoom the axes and then reset the intervals that plotting
' fixed. The dialog helpers queue modal forms with BeginInvoke and close them with Invoke, so a
' close only acts on a form that is already visible.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.ProgressBar


Module ModuleCrossThreads

    ''' <summary>
    ''' Widens the winmm millisecond counter from UInteger to Long, so the result is never negative.
    ''' The counter wraps to 0 after 2^32 ms (about 49.7 days). Because the value is a Long,
    ''' subtracting a reading taken before the wrap from one taken after it gives a negative result,
    ''' not the modular difference.
    ''' </summary>
    Public Function timeGetTime() As Long
        Return timeGetTimeNative()
    End Function

    ''' <summary>
    ''' The Alias binds the winmm export timeGetTime under a private name, which leaves the public
    ''' name free for the Long wrapper above.
    ''' </summary>
    Private Declare Function timeGetTimeNative Lib "winmm.dll" Alias "timeGetTime" () As UInteger

#Region "Control Property"
    ''' <summary>
    ''' This is the pattern most helpers below follow. CType runs before the thread check, on the
    ''' caller's thread, so a sender that is not a Control throws InvalidCastException there. Invoke
    ''' blocks the caller until the UI thread has run the nested call, and the nested call then
    ''' takes the Else branch.
    ''' </summary>
    Public Sub ControlEnabled(ByVal sender As Object, ByVal flag As Boolean)
        Dim stu As Control
        stu = CType(sender, Control)
        If stu.InvokeRequired Then
            Try
                ' Invoke is synchronous, so exceptions raised by the setter on the UI thread come
                ' back here. They are passed to DBG and not rethrown, so the caller carries on as
                ' if the call succeeded.
                stu.Invoke(New Action(Of Object, System.Boolean)(AddressOf ControlEnabled), sender, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            stu.Enabled = flag
        End If
    End Sub

    ''' <summary>
    ''' Same marshalling as ControlEnabled, applied to Visible.
    ''' </summary>
    Public Sub ControlVisible(ByVal sender As Object, ByVal flag As Boolean)
        Dim stu As Control
        stu = CType(sender, Control)
        If stu.InvokeRequired Then
            Try
                stu.Invoke(New Action(Of Object, System.Boolean)(AddressOf ControlVisible), sender, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            stu.Visible = flag
        End If
    End Sub

    ''' <summary>
    ''' Moves the control to the top of its parent's z-order. PlotTraceXY calls this on a chart's
    ''' parent to raise the whole container.
    ''' </summary>
    Public Sub ControlBringToFront(ByVal sender As Object)
        Dim stu As Control
        stu = CType(sender, Control)
        If stu.InvokeRequired Then
            Try
                stu.Invoke(New Action(Of Object)(AddressOf ControlBringToFront), sender)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            stu.BringToFront()
        End If
    End Sub

    Public Sub ControlSendToBack(ByVal sender As Object)
        Dim stu As Control
        stu = CType(sender, Control)
        ' Visible is read on the caller's thread, before any marshalling. A hidden control is left
        ' at its current z-order and nothing is invoked.
        If Not stu.Visible Then Exit Sub

        If stu.InvokeRequired Then
            Try
                stu.Invoke(New Action(Of Object)(AddressOf ControlSendToBack), sender)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            stu.SendToBack()
        End If

    End Sub

    ''' <summary>
    ''' Same marshalling for Text. ControlTextClear reaches this with an empty string for each
    ''' TextBox it finds.
    ''' </summary>
    Public Sub ControlText(ByVal sender As Object, ByVal str As String)
        Dim stu As Control
        stu = CType(sender, Control)
        If stu.InvokeRequired Then
            Try
                stu.Invoke(New Action(Of Object, String)(AddressOf ControlText), sender, str)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            stu.Text = str
        End If
    End Sub

    ''' <summary>
    ''' There is no Try around Invoke here, so an exception from the marshalled call reaches the
    ''' caller instead of DBG. ControlLocation and ControlPointToScreen below work the same way.
    ''' </summary>
    Public Sub ControlBackColor(ByVal sender As Object, ByVal color As Color)
        Dim stu As Control
        stu = CType(sender, Control)
        If stu.InvokeRequired Then
            stu.Invoke(New Action(Of Object, Color)(AddressOf ControlBackColor), sender, color)
        Else
            stu.BackColor = color
        End If
    End Sub

    ''' <summary>
    ''' pos is in the parent's client coordinates, as Control.Location uses.
    ''' </summary>
    Public Sub ControlLocation(ByVal sender As Object, ByVal pos As Point)
        Dim stu As Control
        stu = CType(sender, Control)
        If stu.InvokeRequired Then
            stu.Invoke(New Action(Of Object, Point)(AddressOf ControlLocation), sender, pos)
        Else
            stu.Location = pos
        End If
    End Sub

    ''' <summary>
    ''' Converts pos from the control's client coordinates to screen coordinates, using the
    ''' control's position as it is on the UI thread.
    ''' </summary>
    Public Function ControlPointToScreen(ByVal sender As Object, ByVal pos As Point) As Point
        Dim stu As Control
        stu = CType(sender, Control)
        If stu.InvokeRequired Then
            ' Invoke returns the Func result boxed as Object, and CType unboxes it back to a
            ' Point.
            Return CType(stu.Invoke(New Func(Of Object, Point, Point)(AddressOf ControlPointToScreen), sender, pos), Point)
        Else
            Return stu.PointToScreen(pos)
        End If
    End Function

#End Region

#Region "ProgressBar"
    ''' <summary>
    ''' A named delegate with a ByRef parameter, declared to match XpProgressBarText's own signature
    ''' so AddressOf can bind to it.
    ''' </summary>
    Private Delegate Function pbTextDelegate(ByRef sender As Object) As String
    Public Function XpProgressBarText(ByRef sender As Object) As String
        Dim pb As Framework.Controls.XpProgressBar = CType(sender, Framework.Controls.XpProgressBar)

        ' If the marshalled call throws, the message goes to DBG and execution falls through to
        ' the direct read of Text below.
        If pb.InvokeRequired Then
            Try
                ' Invoke returns Object. Returning it from a String function relies on implicit
                ' late-bound conversion.
                Return pb.Invoke(New pbTextDelegate(AddressOf XpProgressBarText), sender)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        End If

        Return pb.Text
    End Function

    Private Delegate Function pbPositionDelegate(ByRef sender As Object) As Integer
    ''' <summary>
    ''' Overloads by argument count: one argument reaches this getter, while two or three arguments
    ''' reach the Sub overload below that writes Position.
    ''' </summary>
    Public Function XpProgressBarPosition(ByRef sender As Object) As Integer
        Dim pb As Framework.Controls.XpProgressBar = CType(sender, Framework.Controls.XpProgressBar)

        If pb.InvokeRequired Then
            Try
                Return pb.Invoke(New pbPositionDelegate(AddressOf XpProgressBarPosition), sender)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        End If

        Return pb.Position
    End Function

    ''' <summary>
    ''' showPercent also writes the value as the bar's text; for example, val 42 gives "42%". When
    ''' showPercent is False, the existing text is left unchanged.
    ''' </summary>
    Public Sub XpProgressBarPosition(ByVal sender As Object, ByVal val As Integer, Optional ByVal showPercent As Boolean = False)
        Dim pb As Framework.Controls.XpProgressBar = CType(sender, Framework.Controls.XpProgressBar)
        If pb.InvokeRequired Then
            Try
                ' Delegates do not carry optional values, so showPercent is passed explicitly. The
                ' three-argument Action matches only the Sub overload.
                pb.Invoke(New Action(Of Object, Integer, Boolean)(AddressOf XpProgressBarPosition), sender, val, showPercent)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            pb.Position = val
            If showPercent Then
                pb.Text = CStr(val) & "%"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the typed XpProgressBar directly, so there is no cast and no wrong-type failure on the
    ''' caller's thread.
    ''' </summary>
    Public Sub XpProgressBarColorBarBorder(ByVal pb As Framework.Controls.XpProgressBar, ByVal color As Color)
        If pb.InvokeRequired Then
            Try
                pb.Invoke(New Action(Of Framework.Controls.XpProgressBar, Color)(AddressOf XpProgressBarColorBarBorder), pb, color)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            pb.ColorBarBorder = color
        End If

    End Sub

    ''' <summary>
    ''' ProgressBar.Value throws ArgumentOutOfRangeException outside Minimum..Maximum. On the
    ''' marshalled path that exception is caught and logged; when the helper is called on the UI
    ''' thread it propagates.
    ''' </summary>
    Public Sub ProgressBarValue(ByVal sender As Object, ByVal val As Integer)
        Dim pb As ProgressBar

        pb = CType(sender, ProgressBar)
        If pb.InvokeRequired Then
            Try
                pb.Invoke(New Action(Of Object, Integer)(AddressOf ProgressBarValue), sender, val)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            pb.Value = val
        End If

    End Sub

#End Region

#Region "Control Image"

    ''' <summary>
    ''' Skips hidden controls before marshalling. On the UI thread only a Label receives the image,
    ''' and any other control type is ignored without error.
    ''' </summary>
    Public Sub ControlImage(ByVal sender As Object, ByVal img As Image)
        Dim stu As Control
        stu = CType(sender, Control)
        If Not stu.Visible Then Exit Sub

        If stu.InvokeRequired Then
            Try
                stu.Invoke(New Action(Of Object, Image)(AddressOf ControlImage), sender, img)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            If TypeOf sender Is Label Then
                Dim lbl As Label
                lbl = CType(stu, Label)
                lbl.Image = img
            End If

        End If
    End Sub

    ''' <summary>
    ''' Like ControlImage, this does nothing for a hidden control. Unlike ControlImage, it applies
    ''' to any Control, since BackgroundImage is defined on Control itself.
    ''' </summary>
    Public Sub ControlBackgroundImage(ByVal sender As Object, ByVal img As Image)
        Dim stu As Control
        stu = CType(sender, Control)
        If Not stu.Visible Then Exit Sub

        If stu.InvokeRequired Then
            Try
                stu.Invoke(New Action(Of Object, Image)(AddressOf ControlBackgroundImage), sender, img)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            stu.BackgroundImage = img
        End If
    End Sub

#End Region

#Region "Textbox Property"
    ''' <summary>
    ''' Although this sits in the TextBox region, it accepts any Control.
    ''' </summary>
    Public Sub ControlForeColor(ByVal sender As Object, ByVal color As Color)
        Dim tb As Control
        tb = CType(sender, Control)
        If tb.InvokeRequired Then
            Try
                tb.Invoke(New Action(Of Object, Color)(AddressOf ControlForeColor), sender, color)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            tb.ForeColor = color
        End If
    End Sub

    ''' <summary>
    ''' Walks the whole tree below sender depth-first and enables or disables every TextBox through
    ''' ControlEnabled, so each TextBox is marshalled separately. The Controls collections are
    ''' enumerated on the caller's thread. The walk also descends into a TextBox's own children.
    ''' </summary>
    Public Sub TextBoxsEnabled(ByRef sender As Object, ByVal flag As Boolean)
        Dim con As Control = DirectCast(sender, Control)

        If TypeOf con Is TextBox Then
            ControlEnabled(con, flag)
        End If

        For Each c As Control In con.Controls
            TextBoxsEnabled(c, flag)
        Next
    End Sub

    ''' <summary>
    ''' When a child is listed in excluding, that child and its whole subtree are skipped. sender
    ''' itself is never checked against the list. A ParamArray called with no extra arguments gets
    ''' an empty array, not Nothing, so the throw only fires when Nothing is passed explicitly. A
    ''' call with exactly two arguments binds to the overload above.
    ''' </summary>
    Public Sub TextBoxsEnabled(ByRef sender As Object, ByVal flag As Boolean, ByVal ParamArray excluding As Control())
        If excluding Is Nothing Then Throw New NullReferenceException
        Dim con As Control = DirectCast(sender, Control)

        If TypeOf con Is TextBox Then
            ControlEnabled(con, flag)
        End If

        For Each c As Control In con.Controls
            ' Contains here is the LINQ extension on the array, comparing Control references. For
            ' example, listing a Panel leaves every TextBox inside it unchanged.
            If Not excluding.Contains(c) Then TextBoxsEnabled(c, flag, excluding)
        Next
    End Sub

    ''' <summary>
    ''' Recursively sets an empty string on every TextBox below sender through ControlText; other
    ''' control types keep their text.
    ''' </summary>
    Public Sub ControlTextClear(ByRef sender As Object)
        Dim con As Control = DirectCast(sender, Control)

        If TypeOf con Is TextBox Then
            ControlText(con, "")
        End If

        For Each c As Control In con.Controls
            ControlTextClear(c)
        Next
    End Sub

#End Region

#Region "ComboBox Property"
    ''' <summary>
    ''' Same marshalling as ControlEnabled, with the sender cast to ComboBox, so a non-ComboBox
    ''' sender fails the cast on the caller's thread.
    ''' </summary>
    Public Sub ComboBoxEnabled(ByVal sender As Object, ByVal flag As Boolean)
        Dim cbb As ComboBox

        cbb = CType(sender, ComboBox)
        If cbb.InvokeRequired Then
            Try
                cbb.Invoke(New Action(Of ComboBox, Boolean)(AddressOf ComboBoxEnabled), sender, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            cbb.Enabled = flag
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the excluding overload of TextBoxsEnabled for ComboBoxes. Each match goes through
    ''' ControlEnabled, excluded children and their subtrees are skipped, and a Nothing array
    ''' throws.
    ''' </summary>
    Public Sub ComboBoxsEnabled(ByRef sender As Object, ByVal flag As Boolean, ByVal ParamArray excluding As Control())
        If excluding Is Nothing Then Throw New NullReferenceException
        Dim con As Control = DirectCast(sender, Control)
        If TypeOf con Is ComboBox Then
            ControlEnabled(con, flag)
        End If

        For Each c As Control In con.Controls
            If Not excluding.Contains(c) Then ComboBoxsEnabled(c, flag, excluding)
        Next
    End Sub

    Private Delegate Function cbbSelectedIndexDelegate(ByRef sender As Object) As Integer
    ''' <summary>
    ''' Returns -1 when no item is selected, which is the ComboBox convention. If the marshalled
    ''' call throws, the error is logged and the direct read below runs.
    ''' </summary>
    Public Function ComboBoxSelectedIndex(ByRef sender As Object) As Integer
        Dim cmb As ComboBox = DirectCast(sender, ComboBox)
        If cmb.InvokeRequired Then
            Try
                Return cmb.Invoke(New cbbSelectedIndexDelegate(AddressOf ComboBoxSelectedIndex), sender)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        End If
        Return cmb.SelectedIndex
    End Function

    ''' <summary>
    ''' The two-argument overload writes the index. Setting it raises SelectedIndexChanged on the UI
    ''' thread, and an index outside -1..Items.Count-1 throws.
    ''' </summary>
    Public Sub ComboBoxSelectedIndex(ByVal sender As Object, ByVal idx As Integer)
        Dim cbb As ComboBox

        cbb = CType(sender, ComboBox)
        If cbb.InvokeRequired Then
            Try
                cbb.Invoke(New Action(Of ComboBox, Integer)(AddressOf ComboBoxSelectedIndex), sender, idx)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            cbb.SelectedIndex = idx
        End If
    End Sub

    ''' <summary>
    ''' There is no Try, so a failed marshalled call propagates to the caller.
    ''' </summary>
    Public Sub ComboBoxClear(ByVal sender As Object)
        Dim cbb As ComboBox

        cbb = CType(sender, ComboBox)
        If cbb.InvokeRequired Then
            cbb.Invoke(New Action(Of Object)(AddressOf ComboBoxClear), sender)
        Else
            cbb.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Appends str as a new item at the end; duplicates are allowed.
    ''' </summary>
    Public Sub ComboBoxAddItem(ByVal sender As Object, ByVal str As String)
        Dim cbb As ComboBox

        cbb = CType(sender, ComboBox)
        If cbb.InvokeRequired Then
            cbb.Invoke(New Action(Of Object, String)(AddressOf ComboBoxAddItem), sender, str)
        Else
            cbb.Items.Add(str)
        End If
    End Sub

    ''' <summary>
    ''' FindString returns the index of the first item that begins with str, ignoring case, or -1 if
    ''' none does. For example, with items "Alpha" and "Beta", "be" returns 1.
    ''' </summary>
    Public Function ComboboxFindString(ByVal sender As Object, ByVal str As String) As Integer
        Dim cbb As ComboBox

        cbb = CType(sender, ComboBox)
        If cbb.InvokeRequired Then
            Return cbb.Invoke(New Func(Of Object, String, Integer)(AddressOf ComboboxFindString), sender, str)
        Else
            Return cbb.FindString(str)
        End If
    End Function

    ''' <summary>
    ''' The item object is converted to String on return. An idx outside the Items range throws
    ''' ArgumentOutOfRangeException to the caller, because this helper has no Try.
    ''' </summary>
    Public Function ComboBoxGetItem(ByVal sender As Object, ByVal idx As Integer) As String
        Dim cbb As ComboBox

        cbb = CType(sender, ComboBox)
        If cbb.InvokeRequired Then
            Return cbb.Invoke(New Func(Of Object, Integer, String)(AddressOf ComboBoxGetItem), sender, idx)
        Else
            Return cbb.Items(idx)
        End If
    End Function

    ''' <summary>
    ''' Reads Text, which is the edit text or the selected item's text depending on the ComboBox
    ''' style.
    ''' </summary>
    Public Function ComboboxCurrentText(ByVal sender As Object) As String
        Dim cbb As ComboBox

        cbb = CType(sender, ComboBox)
        If cbb.InvokeRequired Then
            Try
                Return cbb.Invoke(New Func(Of Object, String)(AddressOf ComboboxCurrentText), sender)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            Return cbb.Text
        End If
    End Function
#End Region

#Region "CheckBox Property"
    ''' <summary>
    ''' Setting Checked raises CheckedChanged on the UI thread only when the value actually changes.
    ''' </summary>
    Public Sub CheckBoxChecked(ByVal sender As Object, ByVal flag As Boolean)
        Dim cb As CheckBox
        cb = CType(sender, CheckBox)
        If cb.InvokeRequired Then
            Try
                cb.Invoke(New Action(Of Object, Boolean)(AddressOf CheckBoxChecked), sender, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            cb.Checked = flag
        End If
    End Sub

#End Region

#Region "TrackBar Property"
    ''' <summary>
    ''' Clamps val into Minimum..Maximum before assigning it, because TrackBar.Value throws on
    ''' out-of-range values. For example, with a range of 0..10, 15 becomes 10 and -3 becomes 0.
    ''' </summary>
    Public Sub TrackBarValue(ByVal tb As TrackBar, ByVal val As Integer)
        If tb.InvokeRequired Then
            Try
                tb.Invoke(New Action(Of TrackBar, Integer)(AddressOf TrackBarValue), tb, val)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            If val < tb.Minimum Then
                tb.Value = tb.Minimum
            ElseIf val > tb.Maximum Then
                tb.Value = tb.Maximum
            Else
                tb.Value = val
            End If
        End If
    End Sub

#End Region

#Region "ToolStripLabel, ToolStripButton, ToolStripMenuItem"

    ''' <summary>
    ''' ToolStripItems are not Controls and have no InvokeRequired, so parent decides the thread. It
    ''' must be a control created on the same thread as the ToolStrip that holds tsl, usually the
    ''' owning form.
    ''' </summary>
    Public Sub ToolStripLabelText(ByVal parent As Control, ByVal tsl As ToolStripLabel, ByVal str As String)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Control, ToolStripLabel, String)(AddressOf ToolStripLabelText), parent, tsl, str)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            tsl.Text = str
        End If
    End Sub

    ''' <summary>
    ''' Same parent-based marshalling as ToolStripLabelText, applied to the label's ForeColor.
    ''' </summary>
    Public Sub ToolStripLabelForeColor(ByVal parent As Control, ByVal tsl As ToolStripLabel, ByVal color As Color)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Control, ToolStripLabel, Color)(AddressOf ToolStripLabelForeColor), parent, tsl, color)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            tsl.ForeColor = color
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the button through parent's thread. A disabled ToolStripButton raises no
    ''' Click.
    ''' </summary>
    Public Sub ToolStripButtonEnabled(ByVal parent As Control, ByVal tsb As ToolStripButton, ByVal flag As Boolean)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Control, ToolStripButton, Boolean)(AddressOf ToolStripButtonEnabled), parent, tsb, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            tsb.Enabled = flag
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the button through parent's thread; the ToolStrip lays out its remaining
    ''' items again.
    ''' </summary>
    Public Sub ToolStripButtonVisible(ByVal parent As Control, ByVal tsb As ToolStripButton, ByVal flag As Boolean)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Control, ToolStripButton, Boolean)(AddressOf ToolStripButtonVisible), parent, tsb, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            tsb.Visible = flag
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for a drop-down button. Disabling it also stops its drop-down from opening.
    ''' </summary>
    Public Sub ToolStripDropdownButtonEnabled(ByVal parent As Control, ByVal tsb As ToolStripDropDownButton, ByVal flag As Boolean)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Control, ToolStripDropDownButton, Boolean)(AddressOf ToolStripDropdownButtonEnabled), parent, tsb, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            tsb.Enabled = flag
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for a menu item. A disabled item cannot be clicked and its submenu does not
    ''' open.
    ''' </summary>
    Public Sub ToolStripMenuItemEnabled(ByVal parent As Control, ByVal tsmi As ToolStripMenuItem, ByVal flag As Boolean)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Control, ToolStripMenuItem, Boolean)(AddressOf ToolStripMenuItemEnabled), _
                              parent, tsmi, flag)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            tsmi.Enabled = flag
        End If
    End Sub

    ''' <summary>
    ''' Any exception raised by the marshalled call is discarded, with no logging.
    ''' </summary>
    Public Sub ToolStripValue(ByVal parent As Control, ByVal tspb As ToolStripProgressBar, ByVal val As Integer)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Control, ToolStripProgressBar, Integer)(AddressOf ToolStripValue), parent, tspb, val)
            Catch ex As Exception
            End Try
        Else
            tspb.Value = val
        End If
    End Sub

#End Region

#Region "ListView"
    ''' <summary>
    ''' Takes a typed ComboBox, so no cast is needed. Unlike ComboBoxSelectedIndex, it discards
    ''' exceptions from the marshalled call without logging.
    ''' </summary>
    Public Sub cbbSelectedIndex(ByVal sender As ComboBox, ByVal idx As Integer)
        If sender.InvokeRequired Then
            Try
                sender.Invoke(New Action(Of ComboBox, Integer)(AddressOf cbbSelectedIndex), sender, idx)
            Catch ex As Exception

            End Try
        Else
            sender.SelectedIndex = idx
        End If
    End Sub

#End Region

#Region "ListView"
    ''' <summary>
    ''' Switches whether the ListView allows more than one selected item.
    ''' </summary>
    Public Sub listViewMultiSelect(ByVal listview As ListView, ByVal bool As Boolean)
        If listview.InvokeRequired Then
            Try
                listview.Invoke(New Action(Of ListView, Boolean)(AddressOf listViewMultiSelect), listview, bool)
            Catch ex As Exception

            End Try
        Else
            listview.MultiSelect = bool
        End If
    End Sub

#End Region

#Region "TabControl"
    ''' <summary>
    ''' Setting SelectedIndex raises the TabControl's selection events on the UI thread. A failure
    ''' on the marshalled path is discarded.
    ''' </summary>
    Public Sub tabControlSelectedIndexSet(ByVal tabControl As TabControl, ByVal idx As Integer)
        If tabControl.InvokeRequired Then
            Try
                tabControl.Invoke(New Action(Of TabControl, Integer)(AddressOf tabControlSelectedIndexSet), tabControl, idx)
            Catch ex As Exception

            End Try
        Else
            tabControl.SelectedIndex = idx
        End If
    End Sub

    ''' <summary>
    ''' Appends the page as the last tab.
    ''' </summary>
    Public Sub tabControlAdd(ByVal tbc As TabControl, ByVal page As TabPage)
        If tbc.InvokeRequired Then
            Try
                tbc.Invoke(New Action(Of TabControl, TabPage)(AddressOf tabControlAdd), tbc, page)
            Catch ex As Exception

            End Try
        Else
            tbc.TabPages.Add(page)
        End If
    End Sub

    ''' <summary>
    ''' Shrinks the tab headers so the strip is effectively invisible, while the pages stay
    ''' selectable in code, for example through tabControlSelectedIndexSet. Fixed SizeMode is needed
    ''' for ItemSize to apply to every tab; Buttons appearance removes the tab border.
    ''' </summary>
    Public Sub tcHideTitle(ByVal tc As TabControl)

        If tc.InvokeRequired Then
            tc.Invoke(New Action(Of TabControl)(AddressOf tcHideTitle), tc)
        Else
            tc.Appearance = TabAppearance.Buttons
            tc.SizeMode = TabSizeMode.Fixed
            tc.ItemSize = New Size(0, 1)
        End If

    End Sub

    Private Delegate Function tacSelectedIndexDelegate(ByRef sender As Object) As Integer
    Public Function tabControlSelectedIndex(ByRef sender As Object) As Integer
        Dim tac As TabControl = DirectCast(sender, TabControl)

        If tac.InvokeRequired Then
            Try
                ' If the marshalled call throws, the error is logged and -1, the TabControl value
                ' for no selection, is returned.
                Return tac.Invoke(New tacSelectedIndexDelegate(AddressOf tabControlSelectedIndex), sender)
            Catch ex As Exception
                DBG(ex.Message, True)
                Return -1
            End Try
        Else
            ' Direct read on the owning thread; -1 means no tab is selected.
            Return tac.SelectedIndex
        End If
    End Function

    ''' <summary>
    ''' Returns the selected TabPage, or Nothing when the control has no pages.
    ''' </summary>
    Public Function tabControlSelectedTab(ByVal sender As Object) As TabPage
        Dim tbc As TabControl
        tbc = CType(sender, TabControl)

        If tbc.InvokeRequired Then
            Try
                Return tbc.Invoke(New Func(Of Object, TabPage)(AddressOf tabControlSelectedTab), sender)
            Catch ex As Exception

            End Try
        Else
            Return tbc.SelectedTab
        End If
    End Function

    ''' <summary>
    ''' Returns the literal text "Nothing", not a null reference, while the control is disposing or
    ''' disposed, so callers compare against that string. Otherwise a tab must be selected, because
    ''' .Name is read from SelectedTab.
    ''' </summary>
    Public Function tabControlSelectedTabName(ByVal sender As Object) As String
        Dim tbc As TabControl
        tbc = CType(sender, TabControl)

        If tbc.InvokeRequired Then
            Try
                Return tbc.Invoke(New Func(Of Object, String)(AddressOf tabControlSelectedTabName), sender)
            Catch ex As Exception

            End Try
        Else
            If Not tbc.Disposing AndAlso Not tbc.IsDisposed Then
                Return tbc.SelectedTab.Name
            Else
                Return "Nothing"
            End If

        End If
    End Function

    ''' <summary>
    ''' Clips the TabControl to the page's Bounds rectangle, which is in the TabControl's client
    ''' coordinates. Anything outside that rectangle, such as the tab header strip, is neither
    ''' painted nor hit-tested. There is no Try, so failures propagate.
    ''' </summary>
    Public Sub SetTabControlRegion(ByVal sender As Object, ByVal page As TabPage)
        Dim tbc As TabControl
        tbc = CType(sender, TabControl)
        If tbc.InvokeRequired Then
            tbc.Invoke(New Action(Of Object, TabPage)(AddressOf SetTabControlRegion), sender, page)
        Else
            tbc.Region = New Region(page.Bounds)
        End If
    End Sub


#End Region

#Region "Form"
    ''' <summary>
    ''' The cast, the marshalled call and the assignment all sit inside one Try with an empty Catch.
    ''' A sender that is not a Form, or a failure on the UI thread, is ignored without any message.
    ''' </summary>
    Public Sub SetFormSize(ByVal sender As Object, ByVal size As Size)
        Dim form As Form
        Try
            form = CType(sender, Form)
            If form.InvokeRequired Then
                form.Invoke(New Action(Of Object, Size)(AddressOf SetFormSize), sender, size)
            Else
                form.Size = New Drawing.Size(size)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "RadioButton CheckChanged"
    ''' <summary>
    ''' Checking an AutoCheck RadioButton clears the other radio buttons in the same container and
    ''' raises CheckedChanged on each one that changes.
    ''' </summary>
    Public Sub rbChecked(ByVal rb As RadioButton, ByVal bool As Boolean)
        If rb.InvokeRequired Then
            Try
                rb.Invoke(New Action(Of RadioButton, Boolean)(AddressOf rbChecked), rb, bool)
            Catch ex As Exception

            End Try
        Else
            rb.Checked = bool
        End If
    End Sub
#End Region

#Region "tooltip"
    ''' <summary>
    ''' The string "leave" is a sentinel that hides the tooltip. Any other text is shown at
    ''' (txt.Size.Width, 0) relative to the TextBox, which is just past its right edge; for a box
    ''' 120 pixels wide, that is (120, 0). There is no Try, so a failed marshalled call propagates.
    ''' </summary>
    Public Sub showTooltip(ByVal parent As Form, ByVal txt As TextBox, ByVal tp As ToolTip, ByVal str As String)
        If parent.InvokeRequired Then
            parent.Invoke(New Action(Of Form, TextBox, ToolTip, String)(AddressOf showTooltip), parent, txt, tp, str)
        Else
            If str <> "leave" Then
                tp.Show(str, txt, New Point(txt.Size.Width, 0))
            Else
                tp.Hide(txt)
            End If
        End If

    End Sub
#End Region

#Region "DataGridView"
    ''' <summary>
    ''' Removes every row, including any the user added through the grid.
    ''' </summary>
    Public Sub DataGridViewClear(ByVal dgv As DataGridView)
        If dgv.InvokeRequired Then
            Try
                dgv.Invoke(New Action(Of DataGridView)(AddressOf DataGridViewClear), dgv)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            dgv.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The values fill the grid's columns in column order.
    ''' </summary>
    Public Sub DataGridViewAdd(ByVal dgv As DataGridView, ByVal ParamArray row() As Object)
        If dgv.InvokeRequired Then
            Try
                ' row is passed as one Object() argument, so the array stays a single parameter
                ' when the call is marshalled.
                dgv.Invoke(New Action(Of DataGridView, Object())(AddressOf DataGridViewAdd), dgv, row)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            ' The row gets its values before it joins the grid: Mono's Rows.Add(values) adds it
            ' empty first, so a CellEnter raised by the add would read empty cells.
            Dim newRow As DataGridViewRow = CType(dgv.RowTemplate.Clone(), DataGridViewRow)
            newRow.CreateCells(dgv, row)
            dgv.Rows.Add(newRow)
        End If
    End Sub

    ''' <summary>
    ''' row is a row index and col is a column Name. An unknown name or an out-of-range index
    ''' throws, and on the marshalled path the exception is logged.
    ''' </summary>
    Public Sub DataGridViewCellValue(ByVal dgv As DataGridView, ByVal row As Integer, ByVal col As String, ByVal val As Object)
        If dgv.InvokeRequired Then
            Try
                dgv.Invoke(New Action(Of DataGridView, Integer, String, Object)(AddressOf DataGridViewCellValue), dgv, row, col, val)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            dgv.Rows(row).Cells(col).Value = val
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, columns is the index of a single column.
    ''' </summary>
    Public Sub DataGridViewHeaderText(ByVal dgv As DataGridView, ByVal columns As Integer, ByVal txt As String)
        If dgv.InvokeRequired Then
            Try
                dgv.Invoke(New Action(Of DataGridView, Integer, String)(AddressOf DataGridViewHeaderText), dgv, columns, txt)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            dgv.Columns(columns).HeaderText = txt
        End If
    End Sub

#End Region

#Region "Chart"
    ''' <summary>
    ''' Failures on the marshalled path are discarded.
    ''' </summary>
    Public Sub chartVisible(ByVal chart As Chart, ByVal bool As Boolean)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Boolean)(AddressOf chartVisible), chart, bool)
            Catch ex As Exception

            End Try
        Else
            chart.Visible = bool
        End If
    End Sub

    ''' <summary>
    ''' idx indexes Chart.Annotations. Find3db uses items 1 and 2 of the gain chart, so those
    ''' indices must exist there.
    ''' </summary>
    Public Sub ChartAnnotationsVisible(ByVal chart As Chart, ByVal idx As Integer, ByVal bool As Boolean)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Integer, Boolean)(AddressOf ChartAnnotationsVisible), chart, idx, bool)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            chart.Annotations(idx).Visible = bool
        End If
    End Sub

    ''' <summary>
    ''' Sets the annotation's X position, under the same marshalling and DBG handling as
    ''' ChartAnnotationsVisible.
    ''' </summary>
    Public Sub ChartAnnotationsX(ByVal chart As Chart, ByVal idx As Integer, ByVal value As Double)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Integer, Double)(AddressOf ChartAnnotationsX), chart, idx, value)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            chart.Annotations(idx).X = value
        End If
    End Sub

    ''' <summary>
    ''' Sets the annotation's Y position, the counterpart of ChartAnnotationsX.
    ''' </summary>
    Public Sub ChartAnnotationsY(ByVal chart As Chart, ByVal idx As Integer, ByVal value As Double)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Integer, Double)(AddressOf ChartAnnotationsY), chart, idx, value)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            chart.Annotations(idx).Y = value
        End If
    End Sub

    ''' <summary>
    ''' Empties a series by index without touching axis ranges.
    ''' </summary>
    Public Sub chartSeriesClear(ByVal chart As Chart, ByVal index As Integer)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Integer)(AddressOf chartSeriesClear), chart, index)
            Catch ex As Exception

            End Try
        Else
            chart.Series(index).Points.Clear()
        End If
    End Sub

    ''' <summary>
    ''' index defaults to 0, the first series. x and y are passed as Object and interpreted by
    ''' Points.AddXY.
    ''' </summary>
    Public Sub chartSeriesAddXY(ByVal chart As Chart, ByVal x As Object, ByVal y As Object, Optional ByVal index As Integer = 0)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Object, Object, Integer)(AddressOf chartSeriesAddXY), chart, x, y, index)
            Catch ex As Exception

            End Try
        Else
            chart.Series(index).Points.AddXY(x, y)
        End If
    End Sub

    ''' <summary>
    ''' A disabled series stays in the collection with its points but is not drawn.
    ''' </summary>
    Public Sub chartSeriesEnable(ByVal chart As Chart, ByVal index As Integer, ByVal flag As Boolean)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Integer, Boolean)(AddressOf chartSeriesEnable), chart, index, flag)
            Catch ex As Exception

            End Try
        Else
            chart.Series(index).Enabled = flag
        End If
    End Sub

    ''' <summary>
    ''' Assigning Double.NaN restores automatic scaling, as Scale_Reset does. This helper and the
    ''' three axis-limit helpers below have no Try, so failures propagate.
    ''' </summary>
    Public Sub chartSetAxisXMaximum(ByVal chart As Chart, ByVal index As Integer, ByVal max As Double)
        If chart.InvokeRequired Then
            chart.Invoke(New Action(Of Chart, Integer, Double)(AddressOf chartSetAxisXMaximum), chart, index, max)
        Else
            chart.ChartAreas(index).AxisX.Maximum = max
        End If
    End Sub

    ''' <summary>
    ''' Lower X limit of the given chart area, under the same rules as chartSetAxisXMaximum.
    ''' </summary>
    Public Sub chartSetAxisXMinimum(ByVal chart As Chart, ByVal index As Integer, ByVal min As Double)
        If chart.InvokeRequired Then
            chart.Invoke(New Action(Of Chart, Integer, Double)(AddressOf chartSetAxisXMinimum), chart, index, min)
        Else
            chart.ChartAreas(index).AxisX.Minimum = min
        End If
    End Sub

    ''' <summary>
    ''' Upper Y limit of the given chart area.
    ''' </summary>
    Public Sub chartSetAxisYMaximum(ByVal chart As Chart, ByVal index As Integer, ByVal max As Double)
        If chart.InvokeRequired Then
            chart.Invoke(New Action(Of Chart, Integer, Double)(AddressOf chartSetAxisYMaximum), chart, index, max)
        Else
            chart.ChartAreas(index).AxisY.Maximum = max
        End If
    End Sub

    ''' <summary>
    ''' Lower Y limit of the given chart area.
    ''' </summary>
    Public Sub chartSetAxisYMinimum(ByVal chart As Chart, ByVal index As Integer, ByVal min As Double)
        If chart.InvokeRequired Then
            chart.Invoke(New Action(Of Chart, Integer, Double)(AddressOf chartSetAxisYMinimum), chart, index, min)
        Else
            chart.ChartAreas(index).AxisY.Minimum = min
        End If
    End Sub

    ''' <summary>
    ''' Sets the X axis title of the chart area at areaIdx; failures on the marshalled path are
    ''' logged.
    ''' </summary>
    Public Sub chartSetAxisXTitle(ByVal chart As Chart, ByVal areaIdx As Integer, ByVal title As String)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Integer, String)(AddressOf chartSetAxisXTitle), chart, areaIdx, title)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            chart.ChartAreas(areaIdx).AxisX.Title = title
        End If
    End Sub

    ''' <summary>
    ''' Y-axis counterpart of chartSetAxisXTitle.
    ''' </summary>
    Public Sub chartSetAxisYTitle(ByVal chart As Chart, ByVal areaIdx As Integer, ByVal title As String)
        If chart.InvokeRequired Then
            Try
                chart.Invoke(New Action(Of Chart, Integer, String)(AddressOf chartSetAxisYTitle), chart, areaIdx, title)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            chart.ChartAreas(areaIdx).AxisY.Title = title
        End If
    End Sub

    ''' <summary>
    ''' Used when a cursor selection ends. It zooms first, while the selection values are still on
    ''' the cursors, then clears the Silver highlight set by SelectionRangeChanging. This runs
    ''' without marshalling, so it must be called on the chart's thread, for example from its
    ''' selection event.
    ''' </summary>
    Public Sub SelectionRangeChanged(ByVal Area As ChartArea, ByVal X_Prec As UInt16, ByVal Y_Prec As UInt16)

        'set axis X & Y
        Set_AxisXY(Area, X_Prec, Y_Prec)

        'set the area colors and intervals back to normal
        Area.CursorX.SelectionColor = Nothing
        ' Assigning Nothing to a Color gives Color.Empty, which removes the selection highlight.
        Area.CursorY.SelectionColor = Nothing
        ' NaN returns these intervals to automatic spacing, undoing the fixed step that
        ' PlotTraceXY writes to AxisY.Interval, MajorGrid and MajorTickMark. Without this, a
        ' zoomed range would keep the old step.
        Area.AxisX.MajorGrid.Interval = Double.NaN
        Area.AxisX.MajorTickMark.Interval = Double.NaN
        Area.AxisX.LabelStyle.Interval = Double.NaN
        Area.AxisY.Interval = Double.NaN
        Area.AxisY.MajorGrid.Interval = Double.NaN
        Area.AxisY.MajorTickMark.Interval = Double.NaN
        Area.AxisY.LabelStyle.Interval = Double.NaN

    End Sub

    ''' <summary>
    ''' Zooms each axis to its cursor selection. Taking Max and Min of the two ends makes the drag
    ''' direction irrelevant.
    ''' </summary>
    Private Sub Set_AxisXY(ByVal Area As ChartArea, ByVal X_Prec As UInt16, ByVal Y_Prec As UInt16)

        Dim CursorX_Selection(1) As Single
        Dim CursorY_Selection(1) As Single

        'collect the cursors' selection points
        CursorX_Selection(0) = Area.CursorX.SelectionStart
        CursorX_Selection(1) = Area.CursorX.SelectionEnd
        CursorY_Selection(0) = Area.CursorY.SelectionStart
        CursorY_Selection(1) = Area.CursorY.SelectionEnd

        'set the area axes to be in the selection limits
        If (CursorX_Selection.Max() - CursorX_Selection.Min) >= Area.CursorX.Interval Then
            Area.AxisX.Maximum = Math.Round(CursorX_Selection.Max(), X_Prec)
            Area.AxisX.Minimum = Math.Round(CursorX_Selection.Min(), X_Prec)
        End If

        If (CursorY_Selection.Max() - CursorY_Selection.Min) >= Area.CursorY.Interval Then
            Area.AxisY.Maximum = Math.Round(CursorY_Selection.Max(), Y_Prec)
            Area.AxisY.Minimum = Math.Round(CursorY_Selection.Min(), Y_Prec)
        End If


    End Sub

    ''' <summary>
    ''' Bode counterpart of SelectionRangeChanged. The zoom spans both charts, but only the selected
    ''' area's highlight and intervals are reset afterward.
    ''' </summary>
    Public Sub SelectionRangeChanged_Bode(ByVal selectChart As Chart, ByVal Area As ChartArea, ByVal X_prec As UInt16, ByVal Y_prec As UInt16, ByVal chart1 As Chart, ByVal chart2 As Chart)

        'set axis X & Y
        Set_AxisXY_Bode(selectChart, Area, X_prec, Y_prec, chart1, chart2)

        'set the area colors and intervals back to normal
        Area.CursorX.SelectionColor = Nothing
        Area.CursorY.SelectionColor = Nothing
        Area.AxisX.MajorGrid.Interval = Double.NaN
        Area.AxisX.MajorTickMark.Interval = Double.NaN
        Area.AxisX.LabelStyle.Interval = Double.NaN
        Area.AxisY.Interval = Double.NaN
        Area.AxisY.MajorGrid.Interval = Double.NaN
        Area.AxisY.MajorTickMark.Interval = Double.NaN
        Area.AxisY.LabelStyle.Interval = Double.NaN

    End Sub

    ''' <summary>
    ''' Highlights the selection in Silver while it is being dragged; SelectionRangeChanged and
    ''' SelectionRangeChanged_Bode clear it when the selection ends.
    ''' </summary>
    Public Sub SelectionRangeChanging(ByVal e As CursorEventArgs)

        e.ChartArea.CursorX.SelectionColor = Color.Silver
        e.ChartArea.CursorY.SelectionColor = Color.Silver


    End Sub

    ''' <summary>
    ''' NaN restores automatic limits on both axes of the first chart area only; any other areas
    ''' keep their limits.
    ''' </summary>
    Public Sub Scale_Reset(ByRef Chart As Windows.Forms.DataVisualization.Charting.Chart)
        Chart.ChartAreas.Item(0).AxisX.Maximum = Double.NaN
        Chart.ChartAreas.Item(0).AxisX.Minimum = Double.NaN
        Chart.ChartAreas.Item(0).AxisY.Maximum = Double.NaN
        Chart.ChartAreas.Item(0).AxisY.Minimum = Double.NaN

    End Sub

    ''' <summary>
    ''' Zooms a linked gain/phase pair. The Y band selected on one chart decides the shared
    ''' frequency window for both X axes, and the Y range of the other chart is then fitted to that
    ''' window. -1 marks an unset limit throughout, and Selec_XMax and Selec_XMin are reused later
    ''' to hold Y limits.
    ''' </summary>
    Private Sub Set_AxisXY_Bode(ByVal selectchart As Chart, ByVal Area As ChartArea, ByVal X_Prec As UInt16, ByVal Y_Prec As UInt16, ByVal chart1 As Chart, ByVal chart2 As Chart)
        'Bode的x軸是10為底, y軸
        Dim CursorX_Selection(1) As Single
        Dim CursorY_Selection(1) As Single

        'collect the cursors' selection points
        CursorX_Selection(0) = Math.Pow(10, Area.CursorX.SelectionStart)
        CursorX_Selection(1) = Math.Pow(10, Area.CursorX.SelectionEnd)

        ' Puts the upper Y bound in element 0 and the lower bound in element 1, whichever way the
        ' selection was dragged.
        If Area.CursorY.SelectionStart > Area.CursorY.SelectionEnd Then
            CursorY_Selection(0) = Area.CursorY.SelectionStart
            CursorY_Selection(1) = Area.CursorY.SelectionEnd
        Else
            CursorY_Selection(0) = Area.CursorY.SelectionEnd
            CursorY_Selection(1) = Area.CursorY.SelectionStart
        End If
        'set area axis in the limits
        Dim Selec_YValue As New List(Of Double)
        Dim Selec_XMax As Double = -1
        Dim Selec_XMin As Double = -1
        Dim Series_Name As String = ""

        ' The series is chosen by the chart's Name, so the charts must be named Chart1 (Gain) and
        ' Chart2 (Phase).
        If selectchart.Name = "Chart1" Then
            Series_Name = "Gain"
        ElseIf selectchart.Name = "Chart2" Then
            Series_Name = "Phase"
        End If

        Dim Last_N As Integer = 0

        ' Collects the X of every point whose Y lies strictly inside the band; Selec_YValue holds
        ' X values in this pass. Last_N ends on the last point inside the band.
        For iCou As Integer = 0 To selectchart.Series(Series_Name).Points.Count - 1
            If CursorY_Selection(0) > selectchart.Series(Series_Name).Points(iCou).YValues(0) And selectchart.Series(Series_Name).Points(iCou).YValues(0) > CursorY_Selection(1) Then

                Selec_YValue.Add(selectchart.Series(Series_Name).Points(iCou).XValue)
                Last_N = iCou

                ' When the band contains the series' first or last point, that point's X becomes
                ' the window edge directly.
                If iCou = 0 Then
                    Selec_XMin = Math.Round(selectchart.Series(Series_Name).Points(iCou).XValue, X_Prec)
                End If
                If iCou = selectchart.Series(Series_Name).Points.Count - 1 Then
                    Selec_XMax = Math.Round(selectchart.Series(Series_Name).Points(iCou).XValue, X_Prec)
                End If

                ' At the first inside point, the window's left edge is interpolated where the
                ' segment from the previous point crosses the upper bound. For example, with
                ' points (10, 5) and (20, -5) and an upper bound of 0, the result is 10 + 5/10*10
                ' = 15.
                If Selec_YValue.Count = 1 And Selec_XMin = -1 And iCou <> 0 Then
                    Selec_XMin = selectchart.Series(Series_Name).Points(iCou - 1).XValue + (selectchart.Series(Series_Name).Points(iCou - 1).YValues(0) - CursorY_Selection(0)) / (selectchart.Series(Series_Name).Points(iCou - 1).YValues(0) - selectchart.Series(Series_Name).Points(iCou).YValues(0)) * (selectchart.Series(Series_Name).Points(iCou).XValue - selectchart.Series(Series_Name).Points(iCou - 1).XValue)
                End If
            End If

        Next

        ' XMax is still unset only when the last inside point is not the series' final point, so
        ' Last_N + 1 is a valid index. The right edge is interpolated where that segment crosses
        ' the lower bound. For example, with (100, -2), (200, -12) and a bound of -7, the result
        ' is 100 + 5/10*100 = 150.
        If Selec_YValue.Count > 0 And Selec_XMax = -1 Then

            Selec_XMax = selectchart.Series(Series_Name).Points(Last_N).XValue + (selectchart.Series(Series_Name).Points(Last_N).YValues(0) - CursorY_Selection(1)) / (selectchart.Series(Series_Name).Points(Last_N).YValues(0) - selectchart.Series(Series_Name).Points(Last_N + 1).YValues(0)) * (selectchart.Series(Series_Name).Points(Last_N + 1).XValue - selectchart.Series(Series_Name).Points(Last_N).XValue)

        End If

        ' When no point falls inside the band, both limits stay at -1 and neither chart changes.
        If Selec_XMax = -1 And Selec_XMin = -1 Then

            Exit Sub

        End If

        ' Both charts get the same frequency window, so the gain and phase plots stay aligned.
        chart1.ChartAreas(0).AxisX.Maximum = Math.Round(Selec_XMax, X_Prec)
        chart1.ChartAreas(0).AxisX.Minimum = Math.Round(Selec_XMin, X_Prec)
        chart2.ChartAreas(0).AxisX.Maximum = Math.Round(Selec_XMax, X_Prec)
        chart2.ChartAreas(0).AxisX.Minimum = Math.Round(Selec_XMin, X_Prec)

        ' From here on the X selection is the interpolated frequency window, not the raw cursor
        ' positions.
        CursorX_Selection(0) = Selec_XMin
        CursorX_Selection(1) = Selec_XMax

        ' The Y-fitting pass runs only when the Y band spans at least the cursor Interval.
        ' Otherwise only the shared X zoom above is applied.
        If (CursorY_Selection.Max() - CursorY_Selection.Min) >= Area.CursorY.Interval Then
            selectchart.ChartAreas(0).AxisY.Maximum = Math.Round(CursorY_Selection.Max(), Y_Prec)
            selectchart.ChartAreas(0).AxisY.Minimum = Math.Round(CursorY_Selection.Min(), Y_Prec)

            ' Switches to the other chart of the pair, so the remaining steps fit the chart that
            ' was not selected.
            If selectchart.Name = "Chart1" Then
                selectchart = chart2
                Series_Name = "Phase"
            ElseIf selectchart.Name = "Chart2" Then
                selectchart = chart1
                Series_Name = "Gain"
            End If

            Selec_YValue.Clear()

            Selec_XMax = -1
            Selec_XMin = -1

            For iCou As Integer = 0 To selectchart.Series(Series_Name).Points.Count - 1
                ' Collects the Y of every point strictly inside the frequency window; Last_N now
                ' tracks the last such point.
                If CursorX_Selection(0) < selectchart.Series(Series_Name).Points(iCou).XValue And selectchart.Series(Series_Name).Points(iCou).XValue < CursorX_Selection(1) Then

                    Selec_YValue.Add(selectchart.Series(Series_Name).Points(iCou).YValues(0))
                    Last_N = iCou

                    If iCou = 0 Then
                        Selec_XMax = Math.Round(selectchart.Series(Series_Name).Points(iCou).YValues(0), Y_Prec)
                    End If
                    If iCou = selectchart.Series(Series_Name).Points.Count - 1 Then
                        Selec_XMin = Math.Round(selectchart.Series(Series_Name).Points(iCou).YValues(0), Y_Prec)
                    End If

                    If Selec_YValue.Count = 1 And Selec_XMax = -1 And iCou <> 0 Then
                        ' At the window's left edge, Y is interpolated between the previous point
                        ' and this one, subtracting the absolute step from the previous Y. For
                        ' example, with (10, 0), (20, -90) and a left edge of 15, the result is 0
                        ' - |0.5 * 90| = -45.
                        Selec_XMax = selectchart.Series(Series_Name).Points(iCou - 1).YValues(0) - Math.Abs((CursorX_Selection(0) - selectchart.Series(Series_Name).Points(iCou - 1).XValue) / (selectchart.Series(Series_Name).Points(iCou).XValue - selectchart.Series(Series_Name).Points(iCou - 1).XValue) * (selectchart.Series(Series_Name).Points(iCou - 1).YValues(0) - selectchart.Series(Series_Name).Points(iCou).YValues(0)))

                    End If
                End If

            Next

            ' The right-edge value is interpolated the same way between Last_N and Last_N + 1.
            ' Last_N + 1 exists because the last point inside the window was not the series' final
            ' point.
            If Selec_YValue.Count > 0 And Selec_XMin = -1 Then

                Selec_XMin = selectchart.Series(Series_Name).Points(Last_N).YValues(0) - Math.Abs((CursorX_Selection(1) - selectchart.Series(Series_Name).Points(Last_N).XValue) / (selectchart.Series(Series_Name).Points(Last_N + 1).XValue - selectchart.Series(Series_Name).Points(Last_N).XValue) * (selectchart.Series(Series_Name).Points(Last_N).YValues(0) - selectchart.Series(Series_Name).Points(Last_N + 1).YValues(0)))
            End If

            If Selec_XMax = -1 And Selec_XMin = -1 Then
                Exit Sub
            End If

            ' Widens the edge values so the axis also covers every point inside the window.
            If Selec_YValue.Max > Selec_XMax Then
                Selec_XMax = Selec_YValue.Max

            End If

            If Selec_YValue.Min < Selec_XMin Then
                Selec_XMin = Selec_YValue.Min
            End If

            selectchart.ChartAreas(0).AxisY.Maximum = Math.Round(Selec_XMax, Y_Prec)
            selectchart.ChartAreas(0).AxisY.Minimum = Math.Round(Selec_XMin, Y_Prec)

        End If


    End Sub

    ''' <summary>
    ''' Plots the measured gain on a logarithmic frequency axis. When not zooming, it first copies
    ''' the current Gain points into PreGain, so the previous measurement stays visible for
    ''' comparison. When zooming, PreGain is left as it is. freq and gain must be non-empty and of
    ''' equal length.
    ''' </summary>
    Public Sub BodePlotGain(ByVal gainChart As Chart, ByVal freq() As Single, ByVal gain() As Single, ByVal zooming As Boolean)
        If gainChart.InvokeRequired Then
            Try
                gainChart.Invoke(New Action(Of Chart, Single(), Single(), Boolean)(AddressOf BodePlotGain), gainChart, freq, gain, zooming)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            gainChart.Parent.BringToFront()
            gainChart.Visible = True

            ' On a length mismatch the method shows a message and exits here, leaving the axis
            ' linear and both series unchanged.
            gainChart.ChartAreas(0).AxisX.IsLogarithmic = False
            If freq.Length <> gain.Length Then
                MsgBox("DataLength Different")
                Exit Sub
            End If

            gainChart.ChartAreas(0).AxisX.IsLogarithmic = True
            gainChart.ChartAreas(0).AxisX.LabelStyle.Format = "0.##"
            gainChart.ChartAreas(0).AxisY.LabelStyle.Format = "0.#"
            ' The X range runs from the first to the last element, so freq is expected in
            ' ascending order and positive for the logarithmic axis.
            gainChart.ChartAreas(0).AxisX.Minimum = freq.First
            gainChart.ChartAreas(0).AxisX.Maximum = freq.Last

            If Not zooming Then
                gainChart.Series.Item("PreGain").Points.Clear()
                For iCou As Integer = 0 To gainChart.Series.Item("Gain").Points.Count - 1
                    gainChart.Series.Item("PreGain").Points.AddXY(gainChart.Series.Item("Gain").Points(iCou).XValue, gainChart.Series.Item("Gain").Points(iCou).YValues(0))
                Next
            End If

            ' The new data replaces the Gain series completely, pairing freq(i) with gain(i).
            gainChart.Series.Item("Gain").Points.Clear()

            For i As Integer = 0 To UBound(freq)
                gainChart.Series.Item("Gain").Points.AddXY(freq(i), gain(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Plots a simulated curve with one point per whole frequency unit from startFq to endFq. The
    ''' defaults of 20..-80 for gain and 100..-400 for phase, plus the X range, apply only while the
    ''' chart's measured series is still empty, so they do not override the range of an existing
    ''' plot.
    ''' </summary>
    Public Sub BodePlotSimulator(ByVal targetChart As Chart, ByVal startFq As Single, ByVal endFq As Single, ByVal data() As Single)
        If targetChart.InvokeRequired Then
            Try
                targetChart.Invoke(New Action(Of Chart, Single, Single, Single())(AddressOf BodePlotSimulator), targetChart, startFq, endFq, data)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            targetChart.Parent.BringToFront()
            targetChart.Visible = True

            targetChart.ChartAreas(0).AxisX.IsLogarithmic = True

            If targetChart.Name = "Chart1" AndAlso Not targetChart.Series("Gain").Points.Count > 0 Then
                targetChart.ChartAreas(0).AxisY.Maximum = 20
                targetChart.ChartAreas(0).AxisY.Minimum = -80
                targetChart.ChartAreas(0).AxisX.Minimum = startFq
                targetChart.ChartAreas(0).AxisX.Maximum = endFq
            ElseIf targetChart.Name = "Chart2" AndAlso Not targetChart.Series("Phase").Points.Count > 0 Then
                targetChart.ChartAreas(0).AxisY.Maximum = 100
                targetChart.ChartAreas(0).AxisY.Minimum = -400
                targetChart.ChartAreas(0).AxisX.Minimum = startFq
                targetChart.ChartAreas(0).AxisX.Maximum = endFq
            End If

            targetChart.Series("Simulator").Points.Clear()

            ' The Single counter steps by 1 and is used as an array index, so data needs endFq -
            ' startFq + 1 elements. For example, startFq 10 and endFq 13 give X = 10, 11, 12, 13
            ' from data(0..3).
            For i As Single = 0 To (endFq - startFq)
                targetChart.Series("Simulator").Points.AddXY(startFq + i, data(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears only the Simulator series and returns the X axis to linear. The measured and Pre
    ''' series keep their points. There is no Try, so failures propagate.
    ''' </summary>
    Public Sub BodePlotSimulatorRemove(ByVal gainChart As Chart)
        If gainChart.InvokeRequired Then
            gainChart.Invoke(New Action(Of Chart)(AddressOf BodePlotSimulatorRemove), gainChart)
        Else
            gainChart.ChartAreas(0).AxisX.IsLogarithmic = False
            gainChart.Series("Simulator").Points.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Phase counterpart of BodePlotGain. It also snaps the Y range to multiples of 45 before
    ''' plotting.
    ''' </summary>
    Public Sub BodePlotPhase(ByVal phaseChart As Chart, ByVal freq() As Single, ByVal phase() As Single, ByVal zooming As Boolean)
        If phaseChart.InvokeRequired Then
            Try
                phaseChart.Invoke(New Action(Of Chart, Single(), Single(), Boolean)(AddressOf BodePlotPhase), phaseChart, freq, phase, zooming)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            phaseChart.Parent.BringToFront()
            phaseChart.Visible = True

            phaseChart.ChartAreas(0).AxisX.IsLogarithmic = False

            ' For example, phase values from -10 to -130 give a maximum of max(ceil(-0.22)*45, 45)
            ' = 45 and a minimum of floor(-2.89)*45 = -135. The maximum is never below 45.
            phaseChart.ChartAreas(0).AxisY.Maximum = Math.Max(Math.Ceiling(phase.Max() / 45) * 45, 45)
            phaseChart.ChartAreas(0).AxisY.Minimum = (Math.Floor(phase.Min() / 45) * 45)

            ' Lowers the minimum to cover the current Phase points, which become PrePhase below,
            ' so old and new curves both fit. The maximum is not widened for them.
            If Not zooming Then
                For iCou As Integer = 0 To phaseChart.Series("Phase").Points.Count - 1
                    Dim pValue As Double = phaseChart.Series("Phase").Points(iCou).YValues(0)
                    phaseChart.ChartAreas(0).AxisY.Minimum = Math.Min(phaseChart.ChartAreas(0).AxisY.Minimum, Math.Floor(pValue / 45) * 45)
                Next
            End If

            ' The Y range above is already applied when a length mismatch ends the method here.
            If freq.Length <> phase.Length Then
                MsgBox("DataLength different")
                Exit Sub
            End If

            phaseChart.ChartAreas(0).AxisX.IsLogarithmic = True
            phaseChart.ChartAreas(0).AxisX.LabelStyle.Format = "0.##"
            phaseChart.ChartAreas(0).AxisY.LabelStyle.Format = "0.#"
            phaseChart.ChartAreas(0).AxisX.Minimum = freq.First
            phaseChart.ChartAreas(0).AxisX.Maximum = freq.Last

            If Not zooming Then
                phaseChart.Series.Item("PrePhase").Points.Clear()
                For iCou As Integer = 0 To phaseChart.Series.Item("Phase").Points.Count - 1
                    phaseChart.Series.Item("PrePhase").Points.AddXY(phaseChart.Series.Item("Phase").Points(iCou).XValue, phaseChart.Series.Item("Phase").Points(iCou).YValues(0))
                Next
            End If

            phaseChart.Series.Item("Phase").Points.Clear()

            For i As Integer = 0 To UBound(freq)
                phaseChart.Series.Item("Phase").Points.AddXY(freq(i), phase(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks the -3 dB bandwidth on the gain chart. It scans from the lowest index and stops at the
    ''' first gain at or below -3, then interpolates linearly between that point and the one before
    ''' it. Annotation 1 is placed at the crossing, and annotation 2 must be a TextAnnotation that
    ''' shows the value. gain must be at least as long as freq.
    ''' </summary>
    Public Sub Find3db(ByVal gainChart As Chart, ByVal freq() As Single, ByVal gain() As Single)
        Dim i As Integer

        If gainChart.InvokeRequired Then
            Try
                gainChart.Invoke(New Action(Of Chart, Single(), Single())(AddressOf Find3db), gainChart, freq, gain)
            Catch ex As Exception
                ' Unlike the other chart helpers, this one writes failures to the debug output,
                ' not to DBG.
                Debug.WriteLine(ex.Message)
            End Try
        Else
            gainChart.Parent.BringToFront()
            '繪出頻寬
            Dim side As Double = -0.1
            Dim ff1 As Double = Double.NaN
            Dim ff2 As Double = Double.NaN
            Dim fg1 As Double = Nothing
            Dim fg2 As Double = Nothing

            ' ff1/fg1 end on the last point above -3 dB before the crossing; ff2/fg2 take the
            ' first point at or below it.
            For i = 0 To UBound(freq)
                If gain(i) > -3.0 Then
                    ff1 = freq(i)
                    fg1 = gain(i)
                Else
                    ff2 = freq(i)
                    fg2 = gain(i)
                    Exit For
                End If
            Next

            ' Both markers are hidden when the first point is already at or below -3 dB (ff1 never
            ' set) or when no point reaches -3 dB (ff2 never set).
            If Double.IsNaN(ff1) OrElse Double.IsNaN(ff2) Then
                gainChart.Annotations.Item(1).Visible = False
                gainChart.Annotations.Item(2).Visible = False
            Else
                ' Linear interpolation in frequency. For example, (100, -2) and (200, -5) give 100
                ' + 100/(-3)*(-1) = 133.33, shown as "133.33".
                Dim offx = ff1 + (ff2 - ff1) / (fg2 - fg1) * (-3 - fg1)
                gainChart.Annotations.Item(1).X = offx
                gainChart.Annotations.Item(1).Visible = True

                With CType(gainChart.Annotations.Item(2), TextAnnotation)
                    .Visible = True
                    .Text = Format(offx, "0.##")
                    .X = offx
                    .Y = -3.0
                End With
            End If
        End If

    End Sub

    ''畫軌跡圖
    Public Enum PlotType
        Current
        Velocity
        Position
    End Enum
    ''' <summary>
    ''' A named delegate is needed because PlotTraceXY takes the chart ByRef.
    ''' </summary>
    Private Delegate Sub traceXYDelegate(ByRef Chart As Windows.Forms.DataVisualization.Charting.Chart, ByVal X() As Single, ByVal Y()() As Double, ByVal type As PlotType, ByVal zooming As Boolean, ByVal showPreValue As Boolean)
    ''' <summary>
    ''' Plots three traces against a shared time array X, with Y(0), Y(1) and Y(2) bound to the
    ''' series of the chosen type. Chart area 0 gets a computed Y scale with a fixed step, while
    ''' area 1 gets an automatic Y range. Both areas span 0..X.Max. The chart must already contain
    ''' the named series for the type.
    ''' </summary>
    Public Sub PlotTraceXY(ByRef Chart As Windows.Forms.DataVisualization.Charting.Chart, ByVal X() As Single, ByVal Y()() As Double, ByVal type As PlotType, Optional zooming As Boolean = False, Optional showPreValue As Boolean = True)

        If Chart.InvokeRequired Then
            Try
                ' The exception from the parameter check below, thrown on the UI thread, comes
                ' back through Invoke and is logged here.
                Chart.Invoke(New traceXYDelegate(AddressOf PlotTraceXY), Chart, X, Y, type, zooming, showPreValue)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else

            Dim NumOfY As Integer   ' Number of the Vector Y (s)
            ' NumOfY sets how many Y arrays the range scan below includes. With three arrays,
            ' Velocity scans Y(0)..Y(2), while Current and Position scan only Y(0) and Y(1),
            ' leaving Y(2) out of area 0's range.
            If type = PlotType.Velocity Then
                NumOfY = 1  ' 只有一個 目前iq
            Else
                NumOfY = 2  ' current 與Pos 含有前值與現在值  目前current 與 Position
            End If

            '設定座標的精度
            Chart.ChartAreas(0).AxisX.LabelStyle.Format = "0.#"
            Chart.ChartAreas(0).AxisY.LabelStyle.Format = "0.##"

            Chart.ChartAreas(1).AxisX.LabelStyle.Format = "0.#"
            Chart.ChartAreas(1).AxisY.LabelStyle.Format = "0.##"

            ' The scan starts at the extremes of Single, so the first array value always replaces
            ' them.
            Dim max As Double = -Single.MaxValue
            Dim min As Double = Single.MaxValue

            For idx As Integer = 0 To Y.Count - NumOfY
                max = Math.Max(max, Y(idx).Max)
                min = Math.Min(min, Y(idx).Min)
            Next

            ' When not zooming, the range also covers the series that are about to become the Pre
            ' series, so both the previous and the new curves fit area 0.
            If Not zooming Then
                Select Case type
                    Case PlotType.Current
                        For iCou As Integer = 0 To Chart.Series.Item("CurFdb").Points.Count - 1
                            max = Math.Max(Chart.Series.Item("CurFdb").Points(iCou).YValues(0), max)
                            min = Math.Min(Chart.Series.Item("CurFdb").Points(iCou).YValues(0), min)
                        Next

                    Case PlotType.Velocity
                        For iCou As Integer = 0 To Chart.Series.Item("VelFdb").Points.Count - 1
                            max = Math.Max(max, Chart.Series.Item("VelFdb").Points(iCou).YValues(0))
                            min = Math.Min(min, Chart.Series.Item("VelFdb").Points(iCou).YValues(0))
                        Next

                        ''針對速度比較Iqfdb
                        For iCou As Integer = 0 To Chart.Series.Item("IqFdb").Points.Count - 1
                            max = Math.Max(max, Chart.Series.Item("IqFdb").Points(iCou).YValues(0))
                            min = Math.Min(min, Chart.Series.Item("IqFdb").Points(iCou).YValues(0))
                        Next

                    Case PlotType.Position
                        For iCou As Integer = 0 To Chart.Series.Item("PosErr").Points.Count - 1
                            max = Math.Max(max, Chart.Series.Item("PosErr").Points(iCou).YValues(0))
                            min = Math.Min(min, Chart.Series.Item("PosErr").Points(iCou).YValues(0))
                        Next

                End Select

            End If

            ' Picks a step of 10^floor(log10(dif) - 0.5) and doubles it until the span is at most
            ' 6 steps. For example, dif 80 gives 10, then 20. With max 3.7 and min -1.2 (dif 4.9),
            ' the step is 1 and the limits are Round(4.4) = 4 and Round(-1.9) = -2.
            Dim dif As Double = max - min
            If dif <> 0 Then
                Dim log As Double = Math.Floor(Math.Log10(dif) - 0.5)
                Dim base As Double = 10 ^ log
                While dif / base > 6
                    base = base * 2
                End While

                ' The ±0.7 offsets leave at least 0.2 step of margin beyond the data, since Round
                ' moves a value by at most 0.5; Math.Round rounds ties to even. When dif is 0,
                ' area 0 keeps its previous limits and step.
                Chart.ChartAreas(0).AxisY.Maximum = Math.Round(max / base + 0.7) * base
                Chart.ChartAreas(0).AxisY.Minimum = Math.Round(min / base - 0.7) * base
                Chart.ChartAreas(0).AxisY.Interval = base
                Chart.ChartAreas(0).AxisY.MajorGrid.Interval = base
                Chart.ChartAreas(0).AxisY.MajorTickMark.Interval = base
            End If
            Chart.ChartAreas(0).AxisX.Minimum = 0
            Chart.ChartAreas(0).AxisX.Maximum = X.Max
            Chart.ChartAreas(1).AxisX.Minimum = 0
            Chart.ChartAreas(1).AxisX.Maximum = X.Max
            Chart.ChartAreas(1).AxisY.Minimum = Double.NaN
            Chart.ChartAreas(1).AxisY.Maximum = Double.NaN

            ' The current points are copied into the Pre series before they are replaced, so each
            ' non-zooming call keeps one earlier run. The Position type copies only PosErr.
            If Not zooming Then
                Select Case type
                    Case PlotType.Current
                        Chart.Series.Item("PreCurFdb").Points.Clear()
                        For iCou As Integer = 0 To Chart.Series.Item("CurFdb").Points.Count - 1
                            Chart.Series.Item("PreCurFdb").Points.AddXY(Chart.Series.Item("CurFdb").Points(iCou).XValue, Chart.Series.Item("CurFdb").Points(iCou).YValues(0))
                        Next
                        Chart.Series.Item("PreVdDmd").Points.Clear()
                        For iCou As Integer = 0 To Chart.Series.Item("VdDmd").Points.Count - 1
                            Chart.Series.Item("PreVdDmd").Points.AddXY(Chart.Series.Item("VdDmd").Points(iCou).XValue, Chart.Series.Item("VdDmd").Points(iCou).YValues(0))
                        Next
                    Case PlotType.Velocity
                        Chart.Series.Item("PreVelFdb").Points.Clear()
                        For iCou As Integer = 0 To Chart.Series.Item("VelFdb").Points.Count - 1
                            Chart.Series.Item("PreVelFdb").Points.AddXY(Chart.Series.Item("VelFdb").Points(iCou).XValue, Chart.Series.Item("VelFdb").Points(iCou).YValues(0))
                        Next
                        Chart.Series.Item("PreIqFdb").Points.Clear()
                        For iCou As Integer = 0 To Chart.Series.Item("IqFdb").Points.Count - 1
                            Chart.Series.Item("PreIqFdb").Points.AddXY(Chart.Series.Item("IqFdb").Points(iCou).XValue, Chart.Series.Item("IqFdb").Points(iCou).YValues(0))
                        Next
                    Case PlotType.Position
                        Chart.Series.Item("PrePosErr").Points.Clear()
                        For iCou As Integer = 0 To Chart.Series.Item("PosErr").Points.Count - 1
                            Chart.Series.Item("PrePosErr").Points.AddXY(Chart.Series.Item("PosErr").Points(iCou).XValue, Chart.Series.Item("PosErr").Points(iCou).YValues(0))
                        Next
                End Select

            End If

            ' Each type requires exactly three Y arrays. DataBindXY pairs X(i) with each array's
            ' element i after the series is cleared.
            Select Case type
                Case PlotType.Current
                    If Y.Count <> 3 Then Throw New Exception("PlotXY parameter error.")

                    Chart.Series.Item("CurDmd").Points.Clear()
                    Chart.Series.Item("CurDmd").Points.DataBindXY(X, Y(0))

                    Chart.Series.Item("CurFdb").Points.Clear()
                    Chart.Series.Item("CurFdb").Points.DataBindXY(X, Y(1))
                    Chart.Series.Item("VdDmd").Points.Clear()
                    Chart.Series.Item("VdDmd").Points.DataBindXY(X, Y(2))

                    ' change the color of pre-value columns while there is no pre-Data
                    For Each p As DataPoint In Chart.Series.Item("PreCurFdb").Points
                        ' IIf evaluates both colors and returns Object, which is converted to
                        ' Color. Transparent points stay in the series but are not seen.
                        p.Color = IIf(showPreValue, Color.FromArgb(255, 192, 192), Color.Transparent)
                    Next
                    For Each p As DataPoint In Chart.Series.Item("PreVdDmd").Points
                        p.Color = IIf(showPreValue, Color.Magenta, Color.Transparent)
                    Next
                    ' turn on/off the legend display of those columns while there's no pre-Data
                    Chart.Series.Item("PreCurFdb").IsVisibleInLegend = showPreValue
                    Chart.Series.Item("PreVdDmd").IsVisibleInLegend = showPreValue

                Case PlotType.Velocity
                    If Y.Count <> 3 Then Throw New Exception("PlotXY parameter error.")

                    Chart.Series.Item("VelDmd").Points.Clear()
                    Chart.Series.Item("VelDmd").Points.DataBindXY(X, Y(0))

                    Chart.Series.Item("VelFdb").Points.Clear()
                    Chart.Series.Item("VelFdb").Points.DataBindXY(X, Y(1))
                    Chart.Series.Item("IqFdb").Points.Clear()
                    Chart.Series.Item("IqFdb").Points.DataBindXY(X, Y(2))

                    ' change the color of pre-value columns while there is no pre-Data
                    For Each p As DataPoint In Chart.Series.Item("PreVelFdb").Points
                        p.Color = IIf(showPreValue, Color.FromArgb(255, 192, 192), Color.Transparent)
                    Next
                    For Each p As DataPoint In Chart.Series.Item("PreIqFdb").Points
                        p.Color = IIf(showPreValue, Color.Magenta, Color.Transparent)
                    Next
                    ' turn on/off the legend display of those columns while there's no pre-Data
                    Chart.Series.Item("PreVelFdb").IsVisibleInLegend = showPreValue
                    Chart.Series.Item("PreIqFdb").IsVisibleInLegend = showPreValue

                Case PlotType.Position
                    If Y.Count <> 3 Then Throw New Exception("PlotXY parameter error.")

                    Chart.Series.Item("PosRef").Points.Clear()
                    Chart.Series.Item("PosRef").Points.DataBindXY(X, Y(0))
                    Chart.Series.Item("PosFdb").Points.Clear()
                    Chart.Series.Item("PosFdb").Points.DataBindXY(X, Y(1))
                    Chart.Series.Item("PosErr").Points.Clear()
                    Chart.Series.Item("PosErr").Points.DataBindXY(X, Y(2))
                    ' Only the Position branch shows the chart inside the switch; the calls after
                    ' End If show it for every path.
                    ControlVisible(Chart, True)
            End Select

        End If
        ' These run on both paths. After a marshalled call they run once Invoke has returned, even
        ' if it failed, and each helper marshals itself.
        ControlBringToFront(Chart.Parent)
        ControlVisible(Chart, True)


    End Sub

#End Region

#Region "Form Display"
    ''' <summary>
    ''' Shows MyWarning modally. ShowDialog blocks the UI thread's caller, and through Invoke it
    ''' also blocks a worker thread until the user closes the dialog. While MyWarning is already
    ''' visible, a second warning is dropped, not queued.
    ''' </summary>
    Public Sub ShowWarning(ByVal parent As Form, ByVal msg As String, Optional ByVal confirmOnly As Boolean = False, Optional ByVal title As String = "Warning")

        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form, String, Boolean, String)(AddressOf ShowWarning), parent, msg, confirmOnly, title)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            If Not MyWarning.Visible Then
                MyWarning.SetMessage(msg, title, confirmOnly)
                MyWarning.ShowDialog(parent)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing the modal MyWarning ends its ShowDialog, which releases the caller blocked in
    ''' ShowWarning.
    ''' </summary>
    Public Sub CloseWarning(ByVal parent As Form)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form)(AddressOf CloseWarning), parent)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            If MyWarning.Visible Then
                MyWarning.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Closes ShowIOStatus on parent's thread, and only when it is visible.
    ''' </summary>
    Public Sub CloseIOViewer(ByVal parent As Form)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form)(AddressOf CloseIOViewer), parent)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            If ShowIOStatus.Visible Then
                ShowIOStatus.Close()
            End If

        End If
    End Sub


    ''' <summary>
    ''' BeginInvoke queues the modal dialog and returns at once, so the caller, whether on the UI
    ''' thread or a worker, is never blocked. parent must have a window handle for BeginInvoke to
    ''' succeed.
    ''' </summary>
    Public Sub ShowWizardForValueChange(ByVal parent As Form)
        parent.BeginInvoke(New Action(Sub() WizardForValueChange.ShowDialog(parent)))
    End Sub

    ''' <summary>
    ''' Only a visible wizard is hidden. A call that runs before the queued ShowWizardForValueChange
    ''' has shown the form does nothing. There is no Try, so failures propagate.
    ''' </summary>
    Public Sub HideWizardForValueChange(ByVal parent As Form)
        If parent.InvokeRequired Then
            parent.Invoke(New Action(Of Form)(AddressOf HideWizardForValueChange), parent)
        Else
            If WizardForValueChange.Visible Then
                WizardForValueChange.Hide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queued like ShowWizardForValueChange, but the dialog has no owner. A CloseWaiting that runs
    ''' before this queued call has shown the dialog finds it hidden and does nothing.
    ''' </summary>
    Public Sub ShowWaiting(ByVal parent As Form)
        parent.BeginInvoke(New Action(Sub() MyWaiting.ShowDialog()))
    End Sub

    Public Sub CloseWaiting(ByVal parent As Form)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form)(AddressOf CloseWaiting), parent)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            If MyWaiting.Visible Then
                MyWaiting.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Resets the progress to 0, sets the title, and shows the cancel button for every parent
    ''' except SettingEM, all inside one queued call. CloseProgress and UpdateProgress act only once
    ''' the dialog is visible.
    ''' </summary>
    Public Sub ShowProgress(ByVal parent As Form, ByVal str As String)
        parent.BeginInvoke(New Action(Sub()
                                          If Not parent.Equals(SettingEM) Then
                                              FileIOProgressBar.showCancelBtn(True)
                                          Else
                                              FileIOProgressBar.showCancelBtn(False)
                                          End If
                                          FileIOProgressBar.LoadFileProgress(0)
                                          FileIOProgressBar.Text = str
                                          FileIOProgressBar.ShowDialog()
                                      End Sub))
    End Sub

    Public Sub CloseProgress(ByVal parent As Form)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form)(AddressOf CloseProgress), parent)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            ' Closing the modal FileIOProgressBar ends the ShowDialog started by ShowProgress.
            If FileIOProgressBar.Visible Then
                FileIOProgressBar.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Progress updates that arrive while the dialog is not visible are dropped, not stored.
    ''' </summary>
    Public Sub UpdateProgress(ByVal parent As Form, ByVal progress As Integer)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form, Integer)(AddressOf UpdateProgress), parent, progress)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            If FileIOProgressBar.Visible Then
                FileIOProgressBar.LoadFileProgress(progress)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Show is modeless, so the call returns as soon as AutoPhaseMove is displayed.
    ''' </summary>
    Public Sub ShowAutoPhaseMove(ByVal parent As Form)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form)(AddressOf ShowAutoPhaseMove), parent)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            AutoPhaseMove.Show()
        End If

    End Sub

    ''' <summary>
    ''' Cancelling is assigned before Close, so it already holds the new value while the form
    ''' closes.
    ''' </summary>
    Public Sub CloseAutoPhaseMove(ByVal parent As Form, ByVal cancelling As Boolean)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form, Boolean)(AddressOf CloseAutoPhaseMove), parent, cancelling)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            AutoPhaseMove.Cancelling = cancelling
            AutoPhaseMove.Close()

        End If
    End Sub

    ''' <summary>
    ''' Modeless, like ShowAutoPhaseMove.
    ''' </summary>
    Public Sub ShowAutoPhaseConfirm(ByVal parent As Form)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form)(AddressOf ShowAutoPhaseConfirm), parent)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            AutoPhaseConfirm.Show()
        End If

    End Sub

    ''' <summary>
    ''' As in CloseAutoPhaseMove, Cancelling is assigned before Close.
    ''' </summary>
    Public Sub CloseAutoPhaseConfirm(ByVal parent As Form, ByVal cancelling As Boolean)
        If parent.InvokeRequired Then
            Try
                parent.Invoke(New Action(Of Form, Boolean)(AddressOf CloseAutoPhaseConfirm), parent, cancelling)
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            AutoPhaseConfirm.Cancelling = cancelling
            AutoPhaseConfirm.Close()

        End If
    End Sub
#End Region

#Region "formEnabled except of tabControl"
    ''' <summary>
    ''' Enables or disables the direct children of frm. A TabControl stays enabled and only its
    ''' pages change. A SplitContainer is recursed into, so the same rules apply to each of its
    ''' panels and their contents. Any other control is set directly, which also affects its
    ''' children. Recursive calls are already on the UI thread, so they do not marshal again.
    ''' </summary>
    Public Sub FormExceptTabControlEnabled(ByVal frm As Control, ByVal flag As Boolean)
        If frm.InvokeRequired Then
            frm.Invoke(New Action(Of Control, Boolean)(AddressOf FormExceptTabControlEnabled), frm, flag)
        Else
            For Each item As Control In frm.Controls
                If TypeOf item Is TabControl Then
                    For Each child As Control In item.Controls
                        child.Enabled = flag
                    Next
                ElseIf TypeOf item Is SplitContainer Then
                    For Each child As Object In item.Controls
                        FormExceptTabControlEnabled(child, flag)
                    Next
                Else
                    item.Enabled = flag
                End If
            Next
        End If
    End Sub


#End Region

End Module
