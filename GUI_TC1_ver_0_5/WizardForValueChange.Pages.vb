Partial Public Class WizardForValueChange

    ''' <summary>
    ''' The pages ShowPage can open; each value is its tab index in tcDivider.
    ''' </summary>
    Public Enum FormChangingList
        MotorType = 0
        SettingFeedback = 1
    End Enum

End Class
