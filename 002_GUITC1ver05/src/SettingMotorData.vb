Imports Microsoft.VisualBasic.ControlChars

Partial Public Class SettingMotorData
    Inherits System.Windows.Forms.Form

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
