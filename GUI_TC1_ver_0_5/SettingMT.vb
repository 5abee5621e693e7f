' Shows and edits the motor parameters and rotation mode of a drive reached through the shared
' RS232Agent. When the form activates, it reads four parameter objects concurrently and scales
' them for display. The TextBoxBinder callbacks set up on load apply the inverse scaling when
' values are written back. Motor type and rotation mode sit in combo boxes whose item lists grow
' or shrink with the motor type and the ControlFunction revision. Choosing an entry rewrites bits
' 0x40 and 0x80 of object 0x60F200, and for some modes the objects 0x607B01/02.
Imports System.Threading
Imports System.Threading.Thread

Imports GUI_TC1_ver_0_5.ModuleBitOperator
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleJobsBase
Imports GUI_TC1_ver_0_5.ModuleTextBoxValidator

Imports ComLib
Imports ComLib.ODList
Imports System.Timers

Public Class SettingMT
    Implements IActivate
    Dim agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Every 500 ms the Elapsed handler re-evaluates whether the Change button may be enabled; it
    ''' runs only between Start on activation and Stop on deactivation.
    ''' </summary>
    Private WithEvents motorOperationTimer As New System.Timers.Timer With {.Interval = 500}

    Private Sub SettingMT_Load(sender As Object, e As EventArgs) Handles Me.Load
        ModuleCrossThreads.cbbSelectedIndex(cbbMotorType, 0)
        ModuleCrossThreads.cbbSelectedIndex(cbbRotMode, 0)
        ' Each binder writes its box's text to the device object, within the given range; load
        ' mass is sent unscaled, while the other three are converted back from the display scale
        ' used in SettingMT_Activated.
        TextBoxBinder(txtMotorLoadMass, Sub() agent.Write(&H321100, txtMotorLoadMass.Text, False), False, True, 0, UInt32.MaxValue, Nothing, "NaN", False)
        ' Displayed resistance is twice the stored value, so an entry of 2.0 is written as 1.0.
        TextBoxBinder(txtMotorResistance, Sub() agent.Write(&H321200, CDbl(txtMotorResistance.Text) / 2, False), False, True, 0.001, 1000, Nothing, "NaN", False)
        ' Displayed inductance is the stored value times 2 times 1000, so an entry of 4 is written
        ' as 4 / 2 / 1000 = 0.002.
        TextBoxBinder(txtMotorInductance, Sub() agent.Write(&H321300, CDbl(txtMotorInductance.Text) / 2 / 1000, False), False, True, 0.001, 1, Nothing, "NaN", False)
        TextBoxBinder(txtMotorEMFconstant, Sub() agent.Write(&H321400, CDbl(txtMotorEMFconstant.Text) / 2, False), False, True, 0, UInt32.MaxValue, Nothing, "NaN", False)
    End Sub

    Public Sub ReActivate() Implements IActivate.ReActivate
        SettingMT_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingMT_Deactivate(Me, Nothing)
    End Sub
    Public Sub Initialize() Implements IActivate.Initialize

    End Sub
    ''' <summary>
    ''' Undoes the activation-time removal of "Rotary type" for ControlFunction revisions up to 5,
    ''' so the item exists again before the next activation decides whether to remove it.
    ''' </summary>
    Private Sub SettingMT_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate
        If agent.IsConnected Then
            motorOperationTimer.Stop()
            If Revisions.ControlFunction <= 5 AndAlso Not cbbMotorType.Items.Contains("Rotary type") Then cbbMotorType.Items.Add("Rotary type")
        End If
    End Sub

    Public Sub updateTabControl(tabControl As TabControl)
        ' Marshals the call onto the UI thread with Invoke; any exception from the marshalled call
        ' is swallowed.
        If InvokeRequired Then
            Try
                Invoke(New Action(Of TabControl)(AddressOf updateTabControl), New Object() {tabControl})
            Catch ex As Exception
            End Try
        Else
            updateTabPage(tabControl, Nothing)
        End If
    End Sub

    Private Sub updateTabPage(sender As System.Object, e As System.EventArgs) Handles tabControl.SelectedIndexChanged
        updateMT()

    End Sub

    ''' <summary>
    ''' Unit labels follow the cached MotTyp, so GetMotorType or ChangeMotorType must have run first
    ''' to show the right units.
    ''' </summary>
    Private Sub SetParamUnit()
        If MotTyp = MotorType.Rotary Then
            ControlText(lblMotorLoadMassUnit, "Kg*m^2")
            ControlText(lblMotorEMFconstantUnit, "V/rad/s")
        Else
            ControlText(lblMotorLoadMassUnit, "Kg")
            ControlText(lblMotorEMFconstantUnit, "V/m/s")
        End If

    End Sub

    Private Sub motorOperationTimer_Elapsed() Handles motorOperationTimer.Elapsed
        ' Disables the Change button while motorOperationFlag is set and enables it otherwise.
        ControlEnabled(btnChange, Not motorOperationFlag)
    End Sub

    Private Sub btnChange_Click(sender As System.Object, e As System.EventArgs) Handles btnChange.Click
        ModuleCrossThreads.ShowWizardForValueChange(Me)
        WizardForValueChange.ShowPage(WizardForValueChange.FormChangingList.MotorType)
    End Sub

    Private Async Sub SettingMT_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Offline with an empty check result, the form is simply cleared and no device reads are
        ' made.
        If Not agent.IsConnected AndAlso offlineEmptyCheck() Then
            ControlTextClear(Me)
        Else

            clearRequestAndReceive()

            ' The motor type is fetched before the tab refresh because updateMT and SetParamUnit
            ' branch on MotTyp.
            GetMotorType()
            updateTabControl(Me.tabControl)

            ' All four reads are started before any is awaited, so they are requested together
            ' rather than one after another.
            Dim loadMass As Task(Of Object) = GetValueAsync(&H321100)
            Dim motorResistance As Task(Of Object) = GetValueAsync(&H321200)
            Dim motorInductance As Task(Of Object) = GetValueAsync(&H321300)
            Dim emfConstant As Task(Of Object) = GetValueAsync(&H321400)


            ControlText(txtMotorLoadMass, Await loadMass)

            ' Await binds before the multiplication, so a stored 0.5 is shown as 1.
            ControlText(txtMotorResistance, Await motorResistance * 2)

            ControlText(txtMotorInductance, Await motorInductance * 2 * 1000)

            ControlText(txtMotorEMFconstant, Await emfConstant * 2)
            SetParamUnit()
            motorOperationTimer.Start()

            ' For revisions up to 5 only "Linear type" stays selectable; SettingMT_Deactivate puts
            ' "Rotary type" back.
            If Revisions.ControlFunction <= 5 Then cbbMotorType.Items.Remove("Rotary type")

            WizardForValueChange.ShowPage(WizardForValueChange.FormChangingList.MotorType)

        End If
    End Sub
    ''' <summary>
    ''' Syncs both combo boxes and the mode pictures with the device: bit 0x40 of 0x60F200 is taken
    ''' as sMode and bit 0x80 as sDirect, and the four combinations map to the four rotation modes.
    ''' </summary>
    Private Async Sub updateMT()
        'Input Mode
        Dim temp As UShort = CType(Await GetValueAsync(&H60F200), UShort)
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                ' The rotation-mode list holds two base entries; rotary motors get two directional
                ' entries appended at indices 2 and 3, and the count checks keep them from being
                ' added or removed twice.
                If cbbRotMode.Items.Count = 2 Then
                    cbbRotMode.Items.Add("Only Negative")
                    cbbRotMode.Items.Add("Only Positive")
                End If
                cbbSelectedIndex(cbbMotorType, cbbMotorType.FindString("Rotary type"))
            ElseIf MotTyp = MotorType.Linear Then
                If cbbRotMode.Items.Count = 4 Then
                    ' Removing index 2 twice drops both directional entries, because the second
                    ' one shifts down into index 2.
                    cbbRotMode.Items.RemoveAt(2)
                    cbbRotMode.Items.RemoveAt(2)
                End If
                cbbSelectedIndex(cbbMotorType, cbbMotorType.FindString("Linear type"))
            End If

            Dim sMode As Boolean = ((temp And &H40) > 0)
            Dim sDirect As Boolean = ((temp And &H80) > 0)
            ' Example: temp = &H80 gives sMode False and sDirect True, so "Only Positive" is
            ' selected; &HC0 gives "Optimized" and &H40 gives "Only Negative".
            Select Case sMode

                Case False
                    If (sDirect) Then
                        cbbSelectedIndex(cbbRotMode, cbbRotMode.FindString("Only Positive"))
                        pbModeNeg.Visible = False
                        pbModePos.Visible = True
                        pbModeOptim.Visible = False
                        pbModeNormal.Visible = False
                    Else
                        cbbSelectedIndex(cbbRotMode, cbbRotMode.FindString("Normal"))
                        pbModeNeg.Visible = False
                        pbModePos.Visible = False
                        pbModeOptim.Visible = False
                        pbModeNormal.Visible = True
                    End If
                Case True
                    If (sDirect) Then
                        cbbSelectedIndex(cbbRotMode, cbbRotMode.FindString("Optimized"))
                        pbModeNeg.Visible = False
                        pbModePos.Visible = False
                        pbModeOptim.Visible = True
                        pbModeNormal.Visible = False
                    Else
                        cbbSelectedIndex(cbbRotMode, cbbRotMode.FindString("Only Negative"))
                        pbModeNeg.Visible = True
                        pbModePos.Visible = False
                        pbModeOptim.Visible = False
                        pbModeNormal.Visible = False
                    End If
            End Select
        Else
            If cbbRotMode.Items.Count = 4 Then
                cbbRotMode.Items.RemoveAt(2)
                cbbRotMode.Items.RemoveAt(2)
            End If
            cbbSelectedIndex(cbbMotorType, cbbMotorType.FindString("Linear type"))
        End If
    End Sub

    ''' <summary>
    ''' Committing a motor type writes it to 0x320F01, updates the cached type and the rotation-mode
    ''' list, and then forces the rotation mode back to Normal on the device.
    ''' </summary>
    Private Async Sub cbbMotorType_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cbbMotorType.SelectionChangeCommitted
        If agent.IsConnected Then
            Dim tmp
            If Revisions.ControlFunction > 5 Then
                tmp = cbbMotorType.Items(cbbMotorType.SelectedIndex)
                If tmp = "Linear type" Then
                    agent.Write(&H320F01, MotorType.Linear, False)
                    ChangeMotorType(MotorType.Linear)
                    If cbbRotMode.Items.Count = 4 Then
                        cbbRotMode.Items.RemoveAt(2)
                        cbbRotMode.Items.RemoveAt(2)
                    End If
                    'then set the values to the MDICS board
                    agent.Write(&H607B02, 0, False)
                    agent.Write(&H607B01, 0, False)
                    cbbSelectedIndex(cbbRotMode, cbbRotMode.FindString("Normal"))

                ElseIf tmp = "Rotary type" Then
                    agent.Write(&H320F01, MotorType.Rotary, False)
                    ChangeMotorType(MotorType.Rotary)
                    If cbbRotMode.Items.Count = 2 Then
                        cbbRotMode.Items.Add("Only Negative")
                        cbbRotMode.Items.Add("Only Positive")
                    End If
                    cbbSelectedIndex(cbbRotMode, cbbRotMode.FindString("Normal"))

                End If
            End If
            ' The current mode word is read back so that only bits 0x40 and 0x80 are cleared and
            ' the other bits are written unchanged.
            Dim temp As UShort = CType(Await GetValueAsync(&H60F200), UShort)


            temp = temp And Not &H40
            temp = temp And Not &H80
            agent.Write(&H60F200, temp, False)
            pbModeNeg.Visible = False
            pbModePos.Visible = False
            pbModeOptim.Visible = False
            pbModeNormal.Visible = True

            'initialize after changing control mode, to update relevant softlimits in EMSetting
            SettingEM.Initialize()

        End If
    End Sub

    ''' <summary>
    ''' Reads the mode word 0x60F200 and 0x604000, changes them for the committed rotation mode, and
    ''' writes both back at the end, 0x604000 first.
    ''' </summary>
    Private Async Sub cbbRotMode_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cbbRotMode.SelectionChangeCommitted
        If agent.IsConnected Then

            Dim temp As UShort = CType(Await GetValueAsync(&H60F200), UShort)
            Dim tempSD As UShort = CType(Await GetValueAsync(&H604000), UShort)

            ' The rotary branch handles all four modes, while the linear branch handles only
            ' Normal and Optimized, matching the items left in the list for that type.
            If cbbMotorType.Items(cbbMotorType.SelectedIndex) = "Rotary type" Then
                Dim tmp = cbbRotMode.Items(cbbRotMode.SelectedIndex)
                If tmp = "Normal" Then
                    temp = temp And Not &H40
                    temp = temp And Not &H80
                    pbModeNeg.Visible = False
                    pbModePos.Visible = False
                    pbModeOptim.Visible = False
                    pbModeNormal.Visible = True
                ElseIf tmp = "Only Negative" Then
                    ' Example: a mode word of &HC5 becomes &HC5 after the Or and &H45 after
                    ' clearing 0x80, which updateMT reads back as Only Negative.
                    temp = temp Or &H40
                    temp = temp And Not &H80
                    agent.Write(&H607B02, 0, False)
                    agent.Write(&H607B01, 0, False)
                    ' Bit 6 of the 0x604000 value is set to False via SetBit for every mode except
                    ' Normal; in the Normal case the value read is written back untouched.
                    SetBit(tempSD, 6, False)
                    pbModeNeg.Visible = True
                    pbModePos.Visible = False
                    pbModeOptim.Visible = False
                    pbModeNormal.Visible = False
                ElseIf tmp = "Only Positive" Then
                    temp = temp And Not &H40
                    temp = temp Or &H80
                    agent.Write(&H607B02, 0, False)
                    agent.Write(&H607B01, 0, False)
                    SetBit(tempSD, 6, False)
                    pbModeNeg.Visible = False
                    pbModePos.Visible = True
                    pbModeOptim.Visible = False
                    pbModeNormal.Visible = False
                ElseIf tmp = "Optimized" Then
                    temp = temp Or &H40
                    temp = temp Or &H80
                    SetBit(tempSD, 6, False)
                    pbModeNeg.Visible = False
                    pbModePos.Visible = False
                    pbModeOptim.Visible = True
                    pbModeNormal.Visible = False
                End If
            Else
                Dim tmp = cbbRotMode.Items(cbbRotMode.SelectedIndex)
                If tmp = "Normal" Then
                    temp = temp And Not &H40
                    temp = temp And Not &H80
                    agent.Write(&H607B02, 0, False)
                    agent.Write(&H607B01, 0, False)
                    pbModeNeg.Visible = False
                    pbModePos.Visible = False
                    pbModeOptim.Visible = False
                    pbModeNormal.Visible = True

                ElseIf tmp = "Optimized" Then
                    temp = temp Or &H40
                    temp = temp Or &H80
                    SetBit(tempSD, 6, False)
                    agent.Write(&H607D02, 0, False)
                    agent.Write(&H607D01, 0, False)
                    ' Linear Optimized zeroes both 0x607D sub-objects and puts Integer.MaxValue
                    ' into 0x607B02 and Integer.MinValue into 0x607B01.
                    agent.Write(&H607B02, Integer.MaxValue, False)
                    agent.Write(&H607B01, Integer.MinValue, False)
                    pbModeNeg.Visible = False
                    pbModePos.Visible = False
                    pbModeOptim.Visible = True
                    pbModeNormal.Visible = False
                End If
            End If
            ' Both words are written even when neither branch matched, in which case they go back
            ' as read.
            agent.Write(&H604000, tempSD, False)
            agent.Write(&H60F200, temp, False)
        End If
    End Sub
End Class
