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

    ''' <summary>
    ''' Opens SettingMotorData_DefineNewMotor, which places itself over gbFeature.
    ''' </summary>
    Private Sub btnNewMotor_Click(sender As Object, e As EventArgs) Handles btnNewMotor.Click
        SettingMotorData_DefineNewMotor.Show(Me)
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
            ' The motors saved by SettingMotorData_DefineNewMotor follow, one row per ListElement
            ' of UserDefine.xml, with the values it stored (type and feedback as combo indexes).
            If IO.File.Exists(AppFolder & "UserDefine.xml") Then
                Dim myXml As New Xml.XmlDocument
                myXml.Load(AppFolder & "UserDefine.xml")
                For Each node As Xml.XmlNode In myXml.DocumentElement.SelectNodes("ListElement")
                    .Rows.Add(node("Name").InnerText, node.SelectSingleNode("Parame[Name='MotorType']/Value").InnerText,
                              node.SelectSingleNode("Parame[Name='PolePitch']/Value").InnerText, node.SelectSingleNode("Parame[Name='FeedbackSelection']/Value").InnerText)
                Next
            End If
        End With

    End Sub

End Class
