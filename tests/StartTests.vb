''' <summary>The start: My.Application shows the splash, then Main with Communication; SelectForm switches pages.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsMainWithCommunicationAndSelectFormDeActivatesThePageLeft()
        Dim main = MainWindow
        Assert.Equal("Communication", Run(Function() main.currentForm))
        Connect()
        Dim input = Page(Of SettingInput)("SettingInput")
        Assert.True(Run(Function() input.Timer1.Enabled))
        Dim output = Page(Of SettingOutput)("SettingOutput")
        Assert.Equal("SettingOutput", Run(Function() main.currentForm))
        Assert.False(Run(Function() input.Timer1.Enabled))
        Assert.True(WaitUntil(Function() Run(Function() output.Timer1.Enabled)))
    End Sub
End Class
