Public Class DMICommandsTests

    <Fact>
    Public Sub SetBrightnessAddsTheHexChecksum()
        Assert.Equal(":S:B0|39", DMICommands.SetBrightness(DMICommands.BrightnessOptions.Off))
    End Sub

End Class
