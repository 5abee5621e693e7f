' Handles the Script form's activation lifecycle and its unit display. ReActivate, DeActivate and
' FormInitialize forward the IActivate interface calls to the form's own handlers. UnitLabel sets
' the unit captions and the count/unit conversion fields that the rest of the form shares.
' Initialize resets every text box to "0", then calls ANewBegin and InitialButton, and finally
' clears functionPath and Ini_Operator.
Imports ComLib.Protocols
Imports ComLib.Interfaces.External
Imports Bomwin020.Panel20FI.SubPanel01FI
Imports Microsoft.Win32

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements GUI_TC1_ver_0_5.IActivate

    ''' <summary>
    ''' WithEvents lets methods of this class handle Byte_Write's events through Handles clauses.
    ''' </summary>
    Private WithEvents Byte_Write As ScriptSendData

#Region "-------Close Events"
#End Region

    Public Sub ReActivate() Implements IActivate.ReActivate
        ' Reuses the Activated handler, passing the form as sender and Nothing as the event
        ' arguments.
        Script_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        Script_Deactivate()
    End Sub

    Public Sub FormInitialize() Implements IActivate.Initialize
        Initialize()
    End Sub

    ''' <summary>
    ''' Values other than 0, 1 and 5 keep the count captions set below, but they leave the six
    ''' conversion fields at whatever values they held before.
    ''' </summary>
    Private Sub UnitLabel(ByVal UnitType As Integer)
        Dim Label_P, Label_V, Label_A, Label_D As String
        Label_P = "Cnt"
        Label_V = "Cnt/s"
        Label_A = "Cnt/s²"
        Label_D = "Cnt/s²"

        Select Case UnitType
            Case 0  'Cnt
                Label_P = "Cnt"
                Label_V = "Cnt/s"
                Label_A = "Cnt/s²"
                Label_D = "Cnt/s²"
                Cnt2Unit_P = 1.0F
                Cnt2Unit_V = 1.0F
                Cnt2Unit_A = 1.0F
                Unit2Cnt_P = 1.0F
                Unit2Cnt_V = 1.0F
                Unit2Cnt_A = 1.0F
                'mm
            Case 1
                Label_P = "mm"
                Label_V = "mm/s"
                Label_A = "mm/s²"
                Label_D = "mm/s²"
                ' Velocity and acceleration share the position factor because only the length unit
                ' changes; for example, CntPerMeter = 1,000,000 gives 0.001 mm per count and 1000
                ' counts per mm.
                Cnt2Unit_P = CType(1000 / ModuleUnit.CntPerMeter, Single)
                Cnt2Unit_V = CType(1000 / ModuleUnit.CntPerMeter, Single)
                Cnt2Unit_A = CType(1000 / ModuleUnit.CntPerMeter, Single)
                Unit2Cnt_P = CType(ModuleUnit.CntPerMeter / 1000, Single)
                Unit2Cnt_V = CType(ModuleUnit.CntPerMeter / 1000, Single)
                Unit2Cnt_A = CType(ModuleUnit.CntPerMeter / 1000, Single)
                'degree
            Case 5   'By Unit = 5
                Label_P = "Degree"
                Label_V = "RPS"
                Label_A = "RPS/s"
                Label_D = "RPS/s"
                ' Only position carries the 360 factor; for example, CntPerMechCycle = 36000 gives
                ' 0.01 degree per count, while 36000 Cnt/s converts to 1 RPS.
                Cnt2Unit_P = 360.0F / ModuleUnit.CntPerMechCycle           'P Ex:Cnt->deg: CntPMc=65536*100; Cnt/mT * mT/Mc * 360deg/Mc = Deg ; Mc/cycle
                Cnt2Unit_V = 1.0F / ModuleUnit.CntPerMechCycle             'V Ex:Cnt->RPS : 10000Cnt/s * 1/10000 Mc/Cnt * 1/100 cyc/Mc=RPS  cnt/ss*rsm/cc*cc/c
                Cnt2Unit_A = 1.0F / ModuleUnit.CntPerMechCycle             'A Ex:ACC Cnt/ss-> RPS/s : 10000 Cnt/s2 *1/10000 Mc/Cnt * 1/100 cyc/Mc=RPS/s
                Unit2Cnt_P = ModuleUnit.CntPerMechCycle / 360.0!
                Unit2Cnt_V = ModuleUnit.CntPerMechCycle
                Unit2Cnt_A = ModuleUnit.CntPerMechCycle
        End Select

        ' There are six position captions, six velocity, three acceleration and two deceleration.
        Label_P1.Text = Label_P
        Label_P2.Text = Label_P
        Label_P3.Text = Label_P
        Label_P4.Text = Label_P
        Label_P5.Text = Label_P
        Label_P6.Text = Label_P
        Label_V1.Text = Label_V
        Label_V2.Text = Label_V
        Label_V3.Text = Label_V
        Label_V4.Text = Label_V
        Label_V5.Text = Label_V
        Label_V6.Text = Label_V
        Label_A1.Text = Label_A
        Label_A2.Text = Label_A
        Label_A3.Text = Label_A
        Label_D1.Text = Label_D
        Label_D2.Text = Label_D
    End Sub

    Public Sub Initialize()
        ' Resets text boxes at any depth of the form's control tree before the reset steps that
        ' follow.
        TextBoxsInitializeWithVal(Me, "0")

        ANewBegin()
        InitialButton()

        functionPath = ""
        Ini_Operator = False
    End Sub

    ''' <summary>
    ''' Recursion is depth-first: containers are descended into, while a TextBox's own child
    ''' controls are never visited.
    ''' </summary>
    Public Sub TextBoxsInitializeWithVal(ByVal control As Control, ByVal defaultVal As String)
        If TypeOf control Is TextBox Then
            'TextBox Initialize
            Dim tbox As TextBox
            tbox = CType(control, TextBox)
            ControlText(tbox, defaultVal)
        ElseIf control.Controls.Count > 0 Then
            'Loop again
            For Each subcontrol As Control In control.Controls
                TextBoxsInitializeWithVal(subcontrol, defaultVal)
            Next
        End If

    End Sub

End Class
