' A settings form for up to three position comparator channels, reading and writing device values
' through the shared RS232Agent. On load, the per-channel controls are gathered into three-element
' arrays. Each text box is then bound to a write at its channel's address, which is the base
' ODList entry plus the channel index times &H100. On activation the form either clears itself
' when offline or re-reads every channel it supports and enables only those channels. Compare mode
' combo boxes write the mode at once and disable the level box that the chosen mode leaves unused.
Imports ComLib
Imports ComLib.RS232Agent
Imports Microsoft.Runtime.CompilerServices
Imports System.Threading.Thread
Public Class SettingPC
    Implements IActivate

    ''' <summary>
    ''' Every read and write on this form goes through this one singleton agent.
    ''' </summary>
    Dim agent As RS232Agent = RS232Agent.Instance

    ''' <summary>
    ''' Index 0, 1 and 2 match channels 0, 1 and 2; the arrays hold Nothing until SettingPC_Load
    ''' fills them, so updateInfo relies on Load having run first.
    ''' </summary>
    Private txtOffsetArray(2) As TextBox
    Private txtModuloArray(2) As TextBox
    Private txtPulseTimeArray(2) As TextBox
    Private txtCompLvlLowArray(2) As TextBox
    Private txtCompLvlHighArray(2) As TextBox
    Private cbbCompareModeArray(2) As ComboBox

#Region "Subcription"
    Public Sub ReActivate() Implements IActivate.ReActivate
        SettingPC_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingPC_Deactivate(Me, Nothing)
    End Sub

    Public Sub Initialize() Implements IActivate.Initialize

    End Sub
#End Region

    Private Sub SettingPC_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        'Bind textbox to transmission procedure
        'Binding to write procedure
        txtOffsetArray = {txtOffset, txtOffset_1, txtOffset_2}
        txtModuloArray = {txtModulo, txtModulo_1, txtModulo_2}
        txtPulseTimeArray = {txtPulseTime, txtPulseTime_1, txtPulseTime_2}
        txtCompLvlLowArray = {txtCompLvlLow, txtCompLvlLow_1, txtCompLvlLow_2}
        txtCompLvlHighArray = {txtCompLvlHigh, txtCompLvlHigh_1, txtCompLvlHigh_2}
        cbbCompareModeArray = {cbbCompareMode, cbbCompareMode_1, cbbCompareMode_2}

        ' Each lambda captures the loop's i, so channel 2's offset box writes to ODList.Offset +
        ' &H200. Text that Convert cannot parse throws inside the lambda. Pulse time is written as
        ' UInt16 and is the only binding passing False as the third argument.
        For Each i As Integer In {0, 1, 2}
            TextBoxBinder(txtOffsetArray(i), Sub() agent.Write(ODList.Offset + i * &H100, Convert.ToInt32(txtOffsetArray(i).Text), False), True, False, ODList.Offset, Nothing, "NaN", False)
            TextBoxBinder(txtModuloArray(i), Sub() agent.Write(ODList.Modulo + i * &H100, Convert.ToInt32(txtModuloArray(i).Text), False), True, False, ODList.Modulo, Nothing, "NaN", False)
            TextBoxBinder(txtPulseTimeArray(i), Sub() agent.Write(ODList.PulseTime + i * &H100, Convert.ToUInt16(txtPulseTimeArray(i).Text), False), False, False, ODList.PulseTime, Nothing, "NaN", False)
            TextBoxBinder(txtCompLvlLowArray(i), Sub() agent.Write(ODList.CompLvlLow + i * &H100, Convert.ToInt32(txtCompLvlLowArray(i).Text), False), True, False, ODList.CompLvlLow, Nothing, "NaN", False)
            TextBoxBinder(txtCompLvlHighArray(i), Sub() agent.Write(ODList.CompLvlHigh + i * &H100, Convert.ToInt32(txtCompLvlHighArray(i).Text), False), True, False, ODList.CompLvlHigh, Nothing, "NaN", False)
        Next

    End Sub

    Private Sub SettingPC_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Controls are cleared only when disconnected and offlineEmptyCheck agrees; being
        ' connected, or a False check while offline, leads to clearing requests and a fresh read
        ' instead.
        If agent.IsConnected = False AndAlso offlineEmptyCheck() = True Then
            ControlTextClear(Me)
        Else
            clearRequestAndReceive()
            updateInfo()
        End If
    End Sub

    Private Sub SettingPC_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate

    End Sub

#Region "ComboBox - Write -> Read -> Modify Textbox enabled"
    ''' <summary>
    ''' Both level boxes are enabled first, so switching modes restores a box that the previous mode
    ''' disabled. Index 0 then disables the low level and index 1 the high level, while any other
    ''' index leaves both editable.
    ''' </summary>
    Private Sub cbbCompareMode_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbbCompareMode.SelectedValueChanged
        Dim cbb As ComboBox = sender

        agent.Write(ODList.CompMode, cbb.SelectedIndex, False)
        ControlEnabled(txtCompLvlLow, True)
        ControlEnabled(txtCompLvlHigh, True)

        If cbb.SelectedIndex = 0 Then
            ControlEnabled(txtCompLvlLow, False)
        ElseIf cbb.SelectedIndex = 1 Then
            ControlEnabled(txtCompLvlHigh, False)
        End If
    End Sub

    ''' <summary>
    ''' Same logic as channel 0, but it writes to the separately named ODList.CompMode_1 rather than
    ''' a base-plus-&amp;H100 address.
    ''' </summary>
    Private Sub cbbCompareMode_1_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbbCompareMode_1.SelectedValueChanged
        Dim cbb As ComboBox = sender

        agent.Write(ODList.CompMode_1, cbb.SelectedIndex, False)
        ControlEnabled(txtCompLvlLow_1, True)
        ControlEnabled(txtCompLvlHigh_1, True)

        If cbb.SelectedIndex = 0 Then
            ControlEnabled(txtCompLvlLow_1, False)
        ElseIf cbb.SelectedIndex = 1 Then
            ControlEnabled(txtCompLvlHigh_1, False)
        End If
    End Sub

    ''' <summary>
    ''' Channel 2 counterpart, writing ODList.CompMode_2 and toggling the _2 level boxes.
    ''' </summary>
    Private Sub cbbCompareMode_2_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbbCompareMode_2.SelectedValueChanged
        Dim cbb As ComboBox = sender

        agent.Write(ODList.CompMode_2, cbb.SelectedIndex, False)
        ControlEnabled(txtCompLvlLow_2, True)
        ControlEnabled(txtCompLvlHigh_2, True)

        If cbb.SelectedIndex = 0 Then
            ControlEnabled(txtCompLvlLow_2, False)
        ElseIf cbb.SelectedIndex = 1 Then
            ControlEnabled(txtCompLvlHigh_2, False)
        End If
    End Sub
#End Region

#Region "ReadInfo"
    ''' <summary>
    ''' Async Sub, so the Activated handler returns before any reads finish. A PositionComparator
    ''' value of 0 leaves every control untouched, 1 limits the form to channel 0, and any other
    ''' value reads all three channels.
    ''' </summary>
    Private Async Sub updateInfo()
        Dim position As Integer = 2

        If ModuleReadOnlyData.Revisions.PositionComparator = 0 Then
            Exit Sub
        End If

        If ModuleReadOnlyData.Revisions.PositionComparator = 1 Then
            position = 0
        End If

        Dim txt(5) As Task(Of Object)

        ' All six reads of a channel start before the first Await, so they can be in flight
        ' together; their results are still applied in a fixed order.
        For i As Integer = 0 To position Step 1
            txt(0) = GetValueAsync(ODList.CompMode + i * &H100)
            txt(1) = GetValueAsync(ODList.Offset + i * &H100)
            txt(2) = GetValueAsync(ODList.Modulo + i * &H100)
            txt(3) = GetValueAsync(ODList.PulseTime + i * &H100)
            txt(4) = GetValueAsync(ODList.CompLvlLow + i * &H100)
            txt(5) = GetValueAsync(ODList.CompLvlHigh + i * &H100)

            ComboBoxSelectedIndex(cbbCompareModeArray(i), Await txt(0))
            ControlText(txtOffsetArray(i), Await txt(1))
            ControlText(txtModuloArray(i), Await txt(2))
            ControlText(txtPulseTimeArray(i), Await txt(3))
            ControlText(txtCompLvlLowArray(i), Await txt(4))
            ControlText(txtCompLvlHighArray(i), Await txt(5))

            ControlEnabled(cbbCompareModeArray(i), True)
            ControlEnabled(txtOffsetArray(i), True)
            ControlEnabled(txtModuloArray(i), True)
            ControlEnabled(txtPulseTimeArray(i), True)
            ControlEnabled(txtCompLvlLowArray(i), True)
            ControlEnabled(txtCompLvlHighArray(i), True)
        Next

        ' With PositionComparator 1, position is 0 and channels 1 and 2 are disabled here; with
        ' position 2 the range 3 To 2 is empty and nothing is disabled.
        For j As Integer = position + 1 To 2 Step 1
            ControlEnabled(cbbCompareModeArray(j), False)
            ControlEnabled(txtOffsetArray(j), False)
            ControlEnabled(txtModuloArray(j), False)
            ControlEnabled(txtPulseTimeArray(j), False)
            ControlEnabled(txtCompLvlLowArray(j), False)
            ControlEnabled(txtCompLvlHighArray(j), False)
        Next
    End Sub
#End Region

End Class
