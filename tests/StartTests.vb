''' <summary>The start: My.Application shows the splash, then Main with Communication; SelectForm switches pages.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsMainWithCommunicationAndSelectFormDeActivatesThePageLeft()
        Dim main = MainWindow
        Assert.Equal("Communication", Run(Function() main.currentForm))
        Connect()
        ' Each page polls the drive with its Timer1 while it is the current page (ReActivate) and stops on DeActivate.
        Dim input = Page(Of SettingInput)("SettingInput")
        Assert.True(WaitUntil(Function() Run(Function() input.Timer1.Enabled)), "input polls")
        Dim output = Page(Of SettingOutput)("SettingOutput")
        Assert.Equal("SettingOutput", Run(Function() main.currentForm))
        Assert.True(WaitUntil(Function() Not Run(Function() input.Timer1.Enabled)), "input stopped")
        Assert.True(WaitUntil(Function() Run(Function() output.Timer1.Enabled)), "output polls")
    End Sub
End Class
