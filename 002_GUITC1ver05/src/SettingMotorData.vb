Imports Microsoft.VisualBasic.ControlChars

Partial Public Class SettingMotorData
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Set by the Wizard when its Previous button returns to this first step.
    ''' </summary>
    Public WizardPreviousBackHere As Boolean = False

    ''' <summary>
    ''' Reloads the motor list, also after a language change or the Wizard's reload.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        generateContent()
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
    End Sub

    Public Sub Initialize() Implements IActivate.Initialize
        dgvMotor.Rows.Clear()
    End Sub

    ''' <summary>
    ''' SettingMotorData_DefineNewMotor calls this once the new motor is saved to UserDefine.xml.
    ''' </summary>
    Public Sub DefineDone()
        generateContent()
    End Sub

    Private Async Sub generateContent()

        With Me.dgvMotor
            ' Clearing first stops repeated calls from stacking rows, leaving exactly four fixed
            ' rows.
            .Rows.Clear()
            .Rows.Add("Test1", "M1", 8, "Z")
            .Rows.Add("Test1", "M2", 8, "Z")
            .Rows.Add("Test1", "M3", 8, "Z")
            .Rows.Add("Test1", "M4", 8, "Z")
        End With

    End Sub

End Class
