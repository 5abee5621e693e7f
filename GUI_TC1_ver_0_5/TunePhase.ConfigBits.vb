' Lets the user toggle single bits of the drive's cfgBits configuration word from checkboxes on
' the phase tuning form, and refreshes tab-specific fields when the mode tab changes. Each click
' handler follows the same read-modify-write order: fetch cfgBits from the device into the shared
' Me.cfgBits field, change one bit with SetBit, then write the whole word back with agent.Write.
' The tab handler reads the same word to set checkbox states, and enables or disables the TWA and
' SinCos fields by comparing Revisions.Commutation with a threshold. Bit positions used here are 1
' swap, 2 wait, 3 auto phase, 5 hall continuity check and 6 hall commutation.
Imports ComLib.Entities
Imports GUI_TC1_ver_0_5.ModuleUserCtrlExtender
Imports System.Threading.Tasks
Imports ComLib.Types
Imports System.Math
Imports System.Runtime.InteropServices
Imports ComLib
Imports GUI_TC1_ver_0_5.ModuleFileIO
Imports GUI_TC1_ver_0_5.ModuleFlash
Imports GUI_TC1_ver_0_5.ModuleMathFunc

Partial Class TunePhase
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Contact Type Selection"

    Private Async Sub tcMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcMode.SelectedIndexChanged

        ' AndAlso short-circuits, so offlineEmptyCheck runs only while the agent is disconnected;
        ' if it then returns True the tab change updates nothing.
        If Not agent.IsConnected AndAlso offlineEmptyCheck() Then Return

        Dim tabContrlChanged As TabControl = CType(sender, TabControl)
        '---------------------------------
        'Module
        Me.cfgBits = Await GetValueAsync(ODList.cfgBits)
        '---------------------------------
        Dim index As Integer = ModuleCrossThreads.tabControlSelectedIndex(tabContrlChanged)

        ' Tab 0 shows bit 2, tab 1 redraws the hexagon and shows bits 5 and 6, and tabs 2 and 3
        ' load encoder fields; any other index only refreshes Me.cfgBits.
        Select Case index
            Case 0
                CheckBoxChecked(Me.chkWait, GetBit(Me.cfgBits, 2))
            Case 1
                Me.updateHexagon()
                CheckBoxChecked(Me.chkHallContChk, GetBit(Me.cfgBits, 5))
                CheckBoxChecked(Me.chkHallCommu, GetBit(Me.cfgBits, 6))

            ' The TWA offset needs Revisions.Commutation above 3: revision 4 enables and reads it,
            ' while revision 3 greys out both text box and label without reading the value.
            Case 2
                'enalbe TWA txtTWAAbsEncSTZeroOffset
                If Revisions.Commutation > 3 Then
                    ControlEnabled(Me.txtTWAAbsEncSTZeroOffset, True)
                    ControlEnabled(Me.lblTWAAbsEncSTZeroOffset, True)
                    Dim taskTWAAbsEncSTZeroOffset As Task(Of Object) = GetValueAsync(ODList.TWAAbsEncSTZeroOffset)

                    ControlText(Me.txtTWAAbsEncSTZeroOffset, Await taskTWAAbsEncSTZeroOffset)
                Else
                    ControlEnabled(Me.txtTWAAbsEncSTZeroOffset, False)
                    ControlEnabled(Me.lblTWAAbsEncSTZeroOffset, False)
                End If
            ' The SinCos threshold is one higher, so revision 5 or later enables and loads ratio
            ' and offset, while revision 4 disables them yet still allows the TWA field.
            Case 3
                'enalbe SinCos txtSinCosRatio, txtSinCosOffset
                If Revisions.Commutation > 4 Then
                    ControlEnabled(Me.txtSinCosRatio, True)
                    ControlEnabled(Me.txtSinCosOffset, True)
                    ' Both reads are started before either is awaited, so the two requests can be
                    ' outstanding together; results are then shown in ratio, offset order.
                    Dim taskSinCosRatio As Task(Of Object) = GetValueAsync(ODList.SinCosRatio)
                    Dim taskSinCosOffset As Task(Of Object) = GetValueAsync(ODList.SinCosOffset)

                    ControlText(Me.txtSinCosRatio, Await taskSinCosRatio)
                    ControlText(Me.txtSinCosOffset, Await taskSinCosOffset)
                Else

                    ControlEnabled(Me.txtSinCosRatio, False)
                    ControlEnabled(Me.txtSinCosOffset, False)

                End If
            Case Else

        End Select
    End Sub

    Private Async Sub chkAutoPhase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoPhase.Click

        Dim AutoPhase As CheckBox = CType(sender, CheckBox)
        '---------------------------------
        'Module
        Me.cfgBits = Await GetValueAsync(ODList.cfgBits)
        '---------------------------------


        SetBit(Me.cfgBits, 3, AutoPhase.Checked)

        ' The whole word is written, not just bit 3, which is why it was read fresh first: bits
        ' other than 3 go back as the device last reported them rather than as cached.
        agent.Write(ODList.cfgBits, Me.cfgBits, False)

    End Sub

    Private Async Sub chkHallContChk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHallContChk.Click

        Dim ContChk As CheckBox = CType(sender, CheckBox)
        '---------------------------------
        'Module
        Me.cfgBits = Await GetValueAsync(ODList.cfgBits)
        '---------------------------------


        SetBit(Me.cfgBits, 5, ContChk.Checked)

        agent.Write(ODList.cfgBits, Me.cfgBits, False)

    End Sub

    Private Async Sub chkHallCommu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHallCommu.Click

        Dim CommuChk As CheckBox = CType(sender, CheckBox)


        '---------------------------------
        'Module
        Me.cfgBits = Await GetValueAsync(ODList.cfgBits)
        '---------------------------------


        SetBit(Me.cfgBits, 6, CommuChk.Checked)


        ' Tab 1 reads bit 6 back into chkHallCommu when it is selected.
        agent.Write(ODList.cfgBits, Me.cfgBits, False)

    End Sub

    Private Async Sub chkWait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWait.Click

        Dim WaitChk As CheckBox = CType(sender, CheckBox)
        '---------------------------------
        'Module
        Me.cfgBits = Await GetValueAsync(ODList.cfgBits)
        '---------------------------------


        SetBit(Me.cfgBits, 2, WaitChk.Checked)

        ' Bit 2 is also what tab 0 shows in chkWait on selection.
        agent.Write(ODList.cfgBits, Me.cfgBits, False)

    End Sub


    Private Async Sub chkSwap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSwap.Click

        Dim SwapChk As CheckBox = CType(sender, CheckBox)

        '---------------------------------
        'Module
        Me.cfgBits = Await GetValueAsync(ODList.cfgBits)
        '---------------------------------


        SetBit(Me.cfgBits, 1, SwapChk.Checked)

        ' Bit 1 is sent before the warning appears, and the warning follows for both checking and
        ' unchecking, since nothing tests SwapChk.Checked.
        agent.Write(ODList.cfgBits, Me.cfgBits, False)


        Dim strSwapWarning As String

        ' Chr(34) wraps each referenced setting name in double quotes.
        strSwapWarning = "In order to avoid unexpected movement of motor, it is NECESSARY to ALSO alter the setting of " & _
                                   Chr(34) & "Invert Encoder Polarity" & Chr(34) & " in the Feedback section. " & vbNewLine
        strSwapWarning += vbNewLine
        strSwapWarning += "NEXT, if a hall sensor or an absolute encoder is used, it is ESSENTIAL to manually key in these data respectively:" & vbNewLine
        strSwapWarning += vbNewLine
        strSwapWarning += "        - Hall sensor: the Theta Table." & vbNewLine
        strSwapWarning += "                (If no hall sensor is used, after changing both polarity settings, perform " & vbNewLine
        strSwapWarning += "                 Force Zero again.)" & vbNewLine
        strSwapWarning += "        - Absolute encoder: the value of " & Chr(34) & "Absolute Encoder Single Turn Zero Offset" & Chr(34) & "." & vbNewLine
        strSwapWarning += vbNewLine
        strSwapWarning += "Please see detailed manual-phase-setting steps in the Phase chapter in GUI User Guide."

        ShowWarning(Me, strSwapWarning, True, "SAFETY WARNING")
    End Sub

#End Region
End Class
