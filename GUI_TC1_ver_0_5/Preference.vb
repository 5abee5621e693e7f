' Lets the user pick display units for position, velocity and acceleration, the interface
' language, and whether a fault turns the motor off. Each activation refills the three unit lists
' according to the firmware revision and motor type, then selects the unit currently active in
' ModuleUnit. A user's choice is sent back to ModuleUnit or stored in My.Settings. Changing the
' language sets the current thread's culture and reapplies UI text to Main, its MDI children and,
' when visible, the Wizard.
Imports ComLib
Imports System.Threading
Imports System.Globalization
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleOfflineReader
Imports GUI_TC1_ver_0_5.ModuleReadOnlyData

Public Class Preference
    Implements IActivate

#Region "參數"
    Private agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Positions must match the item order of cbbLanguage, because the selected index is used
    ''' directly as an index here. Entries after zh-CN fall into the en-US culture branch of
    ''' ChangeAllForms.
    ''' </summary>
    Private langList As New List(Of String)({"en", "zh-TW", "zh-CN", "de-DE", "ja-JP"})
#End Region

#Region "Method"
    ''' <summary>
    ''' Reruns the Activated handler so the unit lists and checkbox can be refreshed without the
    ''' form gaining focus.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        Call Preference_Activated(Me, Nothing)
    End Sub
    Public Sub DeActivate() Implements IActivate.DeActivate
        Call Preference_Deactivate(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Only empties the unit lists; they are filled again on the next activation.
    ''' </summary>
    Public Sub Initialize() Implements IActivate.Initialize
        ComboBoxClear(Me.cbbUnitPosition)
        ComboBoxClear(Me.cbbUnitVelocity)
        ComboBoxClear(Me.cbbUnitAcceleration)
    End Sub
#End Region

#Region "視窗初始化"

    Private Sub Preference_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Preference_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' When there is no RS232 connection and offlineEmptyCheck returns True, the handler
        ' returns before touching the lists or the checkbox, so they keep their previous contents.
        If agent.IsConnected = False Then
            If offlineEmptyCheck() = True Then
                Exit Sub
            End If
        End If

        ' Revisions above 5 choose by motor type: a rotary motor lists display entries 0, 4 and 5,
        ' and a linear motor lists 0 to 3. Revision 5 or lower lists only entries 1 to 3, whatever
        ' the motor type.
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            'There are not Unit "LSEU/LSIU/ADU/RMS" from FW Version "1.22"
            If ModuleUnit.MotTyp = ModuleUnit.MotorType.Rotary Then
                'Rotary Motor
                'Position
                ComboBoxClear(Me.cbbUnitPosition)
                ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(0))
                ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(4))
                ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(5))
                'Velocity
                ComboBoxClear(Me.cbbUnitVelocity)
                ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(0))
                ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(4))
                ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(5))
                'Acceleration
                ComboBoxClear(Me.cbbUnitAcceleration)
                ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(0))
                ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(4))
                ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(5))
            Else
                'Linear Motor
                'Position
                ComboBoxClear(Me.cbbUnitPosition)
                ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(0))
                ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(1))
                ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(2))
                ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(3))
                'Velocity
                ComboBoxClear(Me.cbbUnitVelocity)
                ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(0))
                ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(1))
                ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(2))
                ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(3))
                'Acceleration
                ComboBoxClear(Me.cbbUnitAcceleration)
                ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(0))
                ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(1))
                ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(2))
                ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(3))
            End If
        Else
            'Position
            ComboBoxClear(Me.cbbUnitPosition)
            ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(1))
            ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(2))
            ComboBoxAddItem(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(3))
            'Velocity
            ComboBoxClear(Me.cbbUnitVelocity)
            ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(1))
            ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(2))
            ComboBoxAddItem(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(3))
            'Acceleration
            ComboBoxClear(Me.cbbUnitAcceleration)
            ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(1))
            ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(2))
            ComboBoxAddItem(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(3))
        End If

        'Combobox Unit
        ComboBoxSelectedIndex(Me.cbbUnitPosition, _
                              ComboboxFindString(Me.cbbUnitPosition, ModuleUnit.UnitShowing_Position(Array.FindIndex([Enum].GetNames(GetType(UnitType)), Function(x) x = ModuleUnit.CurrentPositionUnit))))
        ' Each selection maps the current unit name to its position among the UnitType enum names,
        ' uses that position as an index into the display array, and finds that text in the list.
        ' This relies on every UnitShowing array being ordered like UnitType. For example, a
        ' current unit equal to the third enum name looks up display entry 2.
        ComboBoxSelectedIndex(Me.cbbUnitVelocity, _
                              ComboboxFindString(Me.cbbUnitVelocity, ModuleUnit.UnitShowing_Velocity(Array.FindIndex([Enum].GetNames(GetType(UnitType)), Function(x) x = ModuleUnit.CurrentVelocityUnit))))
        ComboBoxSelectedIndex(Me.cbbUnitAcceleration, _
                              ComboboxFindString(Me.cbbUnitAcceleration, ModuleUnit.UnitShowing_Acceleration(Array.FindIndex([Enum].GetNames(GetType(UnitType)), Function(x) x = ModuleUnit.CurrentAccelerationUnit))))


        'Error Handling Setting
        CheckBoxChecked(Me.chkErrorMotorOff, My.Settings.chkFaultTurnMotorOff)
    End Sub
    Private Sub Preference_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate


    End Sub
#End Region

#Region "單位設定"
    Private Sub cbbUnitPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbUnitPosition.SelectedIndexChanged
        Dim sndr As ComboBox = CType(sender, ComboBox)
        Dim iFindSelectedIndex As Integer
        ' This is the reverse of the lookup in Activated: the shown text gives an index in the
        ' display array, which is cast to UnitType. Array.FindIndex returns -1 when no entry
        ' matches, and that value is passed on as it is.
        iFindSelectedIndex = Array.FindIndex(ModuleUnit.UnitShowing_Position, Function(x) x = ModuleCrossThreads.ComboboxCurrentText(sndr))
        ModuleUnit.ChangePositionUnit(CType(iFindSelectedIndex, UnitType))
        ' Gives focus back to the main window after each change.
        Main.Focus()
    End Sub

    Private Sub cbbUnitVelocity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbUnitVelocity.SelectedIndexChanged
        Dim sndr As ComboBox = CType(sender, ComboBox)
        Dim iFindSelectedIndex As Integer
        iFindSelectedIndex = Array.FindIndex(ModuleUnit.UnitShowing_Velocity, Function(x) x = ModuleCrossThreads.ComboboxCurrentText(sndr))
        ' Same text-to-UnitType mapping as the position list, but using the velocity display
        ' array.
        ModuleUnit.ChangeVelocityUnit(CType(iFindSelectedIndex, UnitType))
        Main.Focus()

    End Sub

    Private Sub cbbUnitAcceleration_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbUnitAcceleration.SelectedIndexChanged
        Dim sndr As ComboBox = CType(sender, ComboBox)
        Dim iFindSelectedIndex As Integer
        iFindSelectedIndex = Array.FindIndex(ModuleUnit.UnitShowing_Acceleration, Function(x) x = ModuleCrossThreads.ComboboxCurrentText(sndr))
        ' Same mapping, using the acceleration display array.
        ModuleUnit.ChangeAccelerationUnit(CType(iFindSelectedIndex, UnitType))
        Main.Focus()
    End Sub
#End Region

#Region "語系設定"

    Public Sub ChangeLanguage()
        ' The stored setting is the list index, not a culture code, so it only stays valid while
        ' langList and the list items stay in the same order.
        ComboBoxSelectedIndex(Me.cbbLanguage, My.Settings.cbbLanguage)
    End Sub

    Private Sub cbbLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbLanguage.SelectedIndexChanged
        Dim cbb As ComboBox = CType(sender, ComboBox)
        Dim sLang As String = langList(cbb.SelectedIndex)

        ' Forms are translated again only when the chosen code differs from CurrentLanguage, but
        ' the index is saved in either case.
        If CurrentLanguage <> sLang Then
            Call ChangeAllForms(sLang)
        End If

        Main.Focus()
        My.Settings.cbbLanguage = ComboBoxSelectedIndex(cbb)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Main gets the language code directly. The thread cultures are set before the loop over MDI
    ''' children, which receive no language argument.
    ''' </summary>
    Private Sub ChangeAllForms(lang As String)
        'Main
        ChangeUILanguage(lang, Main)
        'MdiChild
        If lang = langList(0) Then 'en
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        ElseIf lang = langList(1) Then 'zh-TW
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("zh-TW")
            Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-TW")
        ElseIf lang = langList(2) Then 'zh-CN
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("zh-CN")
            Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-CN")
        Else
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        End If

        For Each childForm As Form In Main.MdiChildren
            ChangeUILanguage(childForm)
        Next

        'Special case
        'The special screen will cause Exception
        'Setting Motor Data -- 
        Dim mdi As Form = Main.ActiveMdiChild
        ' Compared by Name, so only the active MDI child is reactivated, and only when it is the
        ' motor data screen.
        If mdi IsNot Nothing AndAlso mdi.Name = SettingMotorData.Name Then
            SettingMotorData.ReActivate()
        End If

        'Wizard Step 2
        If Wizard.Visible Then
            ' Runs only while the Wizard is visible: its own LanguageChange is called first, and
            ' then its UI text is reapplied with CurrentLanguage.
            Wizard.LanguageChange()
            ChangeUILanguage(CurrentLanguage, Wizard)
        End If

    End Sub
#End Region

    Private Sub chkErrorMotorOff_CheckedChanged(sender As Object, e As EventArgs) Handles chkErrorMotorOff.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' Saved as soon as it changes; Activated reads the same setting back into the checkbox.
        My.Settings.chkFaultTurnMotorOff = chk.Checked
        My.Settings.Save()
    End Sub
End Class
