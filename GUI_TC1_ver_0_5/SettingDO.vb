' Lets the user view and edit drive stop-behaviour settings: the option codes for abort, quick
' stop, shutdown, disable, halt, fault and the two limit switches, plus shutdown velocity,
' active-brake current limit, holding-brake thresholds and one control-word bit. Each time the
' form is activated, it queues reads through ModuleDataReader and fills the controls from the
' results. Edits go straight back to the device through the shared RS232Agent singleton. Combo-box
' option codes pass through the two lookup tables, which turn item text into a signed code and
' back.
Imports ComLib

Public Class SettingDO
    Implements IActivate

    ''' <summary>
    ''' Shared serial link used for every write on this form; reads go through ModuleDataReader
    ''' instead.
    ''' </summary>
    Private agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Cached copy of the CONTROL_DEVICE_LOOP word, whose bit 7 drives chkPwrOffDynBreak.
    ''' </summary>
    Private ctrlBits As UShort = 0
    ''' <summary>
    ''' Keys must equal the combo-box item text exactly, because the handlers index with cb.Text;
    ''' any unmatched text makes the Dictionary indexer throw KeyNotFoundException.
    ''' </summary>
    Private sToI As New Dictionary(Of String, Integer) From {{"ActiveBrake", -3}, {"BackStep", -2},
                                                             {"DynamicBrake", -1}, {"ImmediatPowerOff", 0}, {"BrakeSlow", 1}, {"BrakeFast", 2}, {"BrakeCurrent", 3}, {"BrakeVoltage", 4},
                                                             {"BrakeSlowStayInQS", 5}, {"BrakeFastStayInQS", 6}, {"BrakeCurrentStayInQS", 7}, {"BrakeVoltageStayInQS", 8}}
    ''' <summary>
    ''' Exact inverse of sToI, used when loading; a device code outside -3..8 has no entry and
    ''' throws during activation.
    ''' </summary>
    Private iToS As New Dictionary(Of Integer, String) From {{-3, "ActiveBrake"}, {-2, "BackStep"},
                                                             {-1, "DynamicBrake"}, {0, "ImmediatPowerOff"}, {1, "BrakeSlow"}, {2, "BrakeFast"}, {3, "BrakeCurrent"}, {4, "BrakeVoltage"},
                                                             {5, "BrakeSlowStayInQS"}, {6, "BrakeFastStayInQS"}, {7, "BrakeCurrentStayInQS"}, {8, "BrakeVoltageStayInQS"}}

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Re-runs the whole activation load, so every field is read again from the device or offline
    ''' data.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        SettingDO_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate

    End Sub

    Public Sub Initialize() Implements IActivate.Initialize

    End Sub

    Private Sub SettingDO_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each lambda parses the box text and writes it at once; a non-numeric or negative entry
        ' makes the CType to UInt32 throw inside the lambda.
        TextBoxBinder(txtShutdownVelocity, Sub()
                                               Dim data As UInt32 = CType(txtShutdownVelocity.Text, UInt32)
                                               agent.Write(ODList.SHUT_DOWN_VEL, data, False)
                                           End Sub, False, False, 0, Integer.MaxValue, Nothing, "NaN", False)
        TextBoxBinder(txtABCL, Sub()
                                   ' The box shows a percentage, but the device stores a fraction:
                                   ' typing 25.5 writes 0.255. Activation multiplies by 100 to
                                   ' reverse this.
                                   Dim data As Single = CType(txtABCL.Text / 100, Single)
                                   agent.Write(ODList.ACTIVE_BRAKE_CURRENT_LIMIT, data, False)
                               End Sub, False, True, 0, 100, Nothing, "NaN", False)
        TextBoxBinder(txtHBVT, Sub()
                                   Dim data As UInt32 = CType(txtHBVT.Text, UInt32)
                                   agent.Write(ODList.HOLDING_BRAKE_VELOCITY_TH, data, False)
                               End Sub, False, False, ODList.HOLDING_BRAKE_VELOCITY_TH, Nothing, "NaN", False)
        TextBoxBinder(txtHBAT, Sub()
                                   Dim data As UInt32 = CType(txtHBAT.Text, UInt32)
                                   agent.Write(ODList.HOLDING_BRAKE_ACC_TH, data, False)
                               End Sub, False, False, ODList.HOLDING_BRAKE_ACC_TH, Nothing, "NaN", False)
    End Sub

    Private Sub cbbAbort_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbAbort.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        ' Unlike the other combos, this one sends the item position itself, so the order of
        ' cbbAbort's items must match the codes 0, 1, 2 and so on.
        agent.Write(ODList.ABORT_CONNECTION_OPTION_CODE, cb.SelectedIndex, False)
    End Sub

    Private Sub cbbQuickStop_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbQuickStop.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        ' Sends the signed code looked up from the visible text, so "BackStep" sends -2. The same
        ' pattern repeats for the following option combos.
        agent.Write(ODList.QUICK_STOP_OPTION_CODE, sToI(cb.Text), False)
    End Sub

    Private Sub cbbShutdown_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbShutdown.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.SHUTDOWN_OPTION_CODE, sToI(cb.Text), False)
    End Sub

    Private Sub cbbOperationDisable_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbOperationDisable.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.DISABLE_OPERATION_OPTION_CODE, sToI(cb.Text), False)
    End Sub

    Private Sub cbbHalt_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbHalt.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.HALT_OPTION_CODE, sToI(cb.Text), False)
    End Sub

    Private Sub cbbFault_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbFault.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.FAULT_OPTION_CODE, sToI(cb.Text), False)
    End Sub

    Private Sub cbbForwardLimit_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbForwardLimit.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.FORWARD_LIMIT_OPTION_CODE, sToI(cb.Text), False)
    End Sub

    Private Sub cbbBackwardLimit_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbBackwardLimit.SelectionChangeCommitted
        Dim cb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.BACKWARD_LIMIT_OPTION_CODE, sToI(cb.Text), False)
    End Sub

    Private Async Sub SettingDO_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' With no connection and nothing usable offline, the form is blanked rather than filled
        ' with stale values.
        If Not agent.IsConnected AndAlso ModuleOfflineReader.offlineEmptyCheck() Then
            ControlTextClear(Me)
            Exit Sub
        End If
        ' Clears earlier queued requests before starting new ones.
        ModuleDataReader.clearRequestAndReceive()
        ' All reads are started here, before any Await, so they are queued together; the results
        ' are only awaited below, when each control is filled.
        Dim t00 = ModuleDataReader.GetValueAsync(ODList.SHUT_DOWN_VEL)
        Dim t04 = ModuleDataReader.GetValueAsync(ODList.ABORT_CONNECTION_OPTION_CODE)
        Dim t05 = ModuleDataReader.GetValueAsync(ODList.QUICK_STOP_OPTION_CODE)
        Dim t10 = ModuleDataReader.GetValueAsync(ODList.SHUTDOWN_OPTION_CODE)
        Dim t11 = ModuleDataReader.GetValueAsync(ODList.DISABLE_OPERATION_OPTION_CODE)
        Dim t12 = ModuleDataReader.GetValueAsync(ODList.HALT_OPTION_CODE)
        Dim t13 = ModuleDataReader.GetValueAsync(ODList.FAULT_OPTION_CODE)
        Dim t20 = ModuleDataReader.GetValueAsync(ODList.FORWARD_LIMIT_OPTION_CODE)
        Dim t21 = ModuleDataReader.GetValueAsync(ODList.BACKWARD_LIMIT_OPTION_CODE)
        Dim t51 = ModuleDataReader.GetValueAsync(ODList.REVERSE_LIMIT_OPTION_CODE)
        Dim t90 = ModuleDataReader.GetValueAsync(ODList.ACTIVE_BRAKE_CURRENT_LIMIT)
        Dim tac = ModuleDataReader.GetValueAsync(ODList.HOLDING_BRAKE_VELOCITY_TH)
        Dim tad = ModuleDataReader.GetValueAsync(ODList.HOLDING_BRAKE_ACC_TH)
        Dim t1B = ModuleDataReader.GetValueAsync(ODList.CONTROL_DEVICE_LOOP)
        ControlText(txtShutdownVelocity, Await t00)
        ComboBoxSelectedIndex(cbbAbort, Await t04)
        ' Converts the stored code to its text and then finds that item's position; a name missing
        ' from the list gives FindStringExact's -1.
        ComboBoxSelectedIndex(cbbQuickStop, cbbQuickStop.FindStringExact(iToS(Await t05)))
        ComboBoxSelectedIndex(cbbShutdown, cbbShutdown.FindStringExact(iToS(Await t10)))
        ComboBoxSelectedIndex(cbbOperationDisable, cbbOperationDisable.FindStringExact(iToS(Await t11)))
        ComboBoxSelectedIndex(cbbHalt, cbbHalt.FindStringExact(iToS(Await t12)))
        ComboBoxSelectedIndex(cbbFault, cbbFault.FindStringExact(iToS(Await t13)))
        ComboBoxSelectedIndex(cbbForwardLimit, cbbForwardLimit.FindStringExact(iToS(Await t20)))
        ComboBoxSelectedIndex(cbbBackwardLimit, cbbBackwardLimit.FindStringExact(iToS(Await t21)))
        ' Control-loop revisions below 3 hide the active-brake, holding-brake and dynamic-brake
        ' controls and never await their four reads.
        If ModuleReadOnlyData.Revisions.ControlLoop < 3 Then
            ControlVisible(tlpActiveBreak, False)
            ControlVisible(gbHoldingBrake, False)
            ControlVisible(chkPwrOffDynBreak, False)
        Else
            ControlVisible(tlpActiveBreak, True)
            ControlVisible(gbHoldingBrake, True)
            ControlVisible(chkPwrOffDynBreak, True)
            ' Undoes the write-side division, rounded to two places: a stored 0.12345 shows as
            ' 12.35.
            ControlText(txtABCL, Math.Round(Await t90 * 100, 2))
            ControlText(txtHBVT, Await tac)
            ControlText(txtHBAT, Await tad)
            ' Kept so the click handler and the checkbox start from the same word.
            ctrlBits = Await t1B
            CheckBoxChecked(chkPwrOffDynBreak, GetBit(ctrlBits, 7))
        End If
    End Sub

    Private Async Sub chkPwrOffDynBreak_Click(sender As Object, e As EventArgs) Handles chkPwrOffDynBreak.Click
        Dim cb As CheckBox = CType(sender, CheckBox)
        ' Reads the word again instead of trusting the cache, so the write below keeps whatever
        ' the other bits currently hold and changes only bit 7.
        ctrlBits = Await ModuleDataReader.GetValueAsync(ODList.CONTROL_DEVICE_LOOP)
        SetBit(ctrlBits, 7, cb.Checked)
        agent.Write(ODList.CONTROL_DEVICE_LOOP, ctrlBits, False)
    End Sub
End Class
