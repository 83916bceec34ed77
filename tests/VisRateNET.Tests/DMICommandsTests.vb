Public Class DMICommandsTests

    <Fact>
    Public Sub SetBrightnessAddsTheHexChecksum()
        Assert.Equal(":S:B0|39", DMICommands.SetBrightness(DMICommands.BrightnessOptions.Off))
    End Sub

    <Fact>
    Public Sub CommandsEndWithTheLowByteOfTheirCharacterSumInUnpaddedHex()
        ' The fixed reads carry the checksum of their own text.
        Assert.Equal(DMI_Commands.ReadRoadTrackData, ":R:T|" & DMI_Commands.HexCheckSum(":R:T"))
        Assert.Equal(DMI_Commands.ReadCalibrationData, ":R:C0|" & DMI_Commands.HexCheckSum(":R:C0"))
        ' Mode options are added: Remote + Hold is 5, CountDown + Remote + Hold is D.
        Assert.Equal(":S:M5|49", DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.Hold}))
        Assert.Equal(":S:MD|58", DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.CountDown, DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.Hold}))
        ' Each option is one bit: WdsOut is 10 hex, the remote display options 40 and 80 hex.
        Assert.Equal(":S:M10|" & DMI_Commands.HexCheckSum(":S:M10"), DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.WdsOut}))
        Assert.Equal(":S:M10|" & DMICommands.HexCheckSum(":S:M10"), DMICommands.SetMode(New DMICommands.ModeOptions() {DMICommands.ModeOptions.WdsOut}))
        Assert.Equal(":S:DC0|" & DMI_Commands.HexCheckSum(":S:DC0"), DMI_Commands.SetDisplay(New DMI_Commands.DisplayOptions() {DMI_Commands.DisplayOptions.RMTPDI, DMI_Commands.DisplayOptions.RMTMemory}))
        Assert.Equal(":S:DC0|" & DMICommands.HexCheckSum(":S:DC0"), DMICommands.SetDisplay(New DMICommands.DisplayOptions() {DMICommands.DisplayOptions.RMTPDI, DMICommands.DisplayOptions.RMTMemory}))
        ' The class sends the whole count in one hex number; a sum of 256 gives one digit.
        Assert.Equal(":S:S0 11170|64", DMICommands.SetDistance(70000))
        Assert.Equal("0", DMICommands.HexCheckSum(":S:9"))
    End Sub

    <Fact>
    Public Sub SetDistSplitsTheCountAt65535()
        Assert.Equal(":S:S0 6720|39", DMI_Commands.SetDist(26400))
        Assert.Equal(":S:S1 0|9B", DMI_Commands.SetDist(65535))
        Assert.Equal(":S:S1 1171|35", DMI_Commands.SetDist(70000))
    End Sub

    <Fact>
    Public Sub ConversionsCountFeetPerPulse()
        ' Distance to pulses drops the fraction: 1 mile is 17600 pulses, 100 ft is 333.
        Assert.Equal(17600, DMI_Commands.ConvertDistanceToPulses(0.3D, 1D, DMI_Commands.Units.Miles))
        Assert.Equal(333, DMI_Commands.ConvertDistanceToPulses(0.3D, 100D, DMI_Commands.Units.Feet))
        Assert.Equal(3280, DMI_Commands.ConvertDistanceToPulses(1D, 1D, DMI_Commands.Units.Kilometers))
        ' Hex pulses back to distance, and hex pulses per second to speed.
        Assert.Equal(1D, DMI_Commands.ConvertPulsesToDistance(1D, "14A0", DMI_Commands.Units.Miles))
        Assert.Equal(1584D, DMI_Commands.ConvertPulsesToDistance(0.3D, "14A0", DMI_Commands.Units.Feet))
        Assert.Equal(60, DMI_Commands.ConvertPulsesToSpeed(1D, "58", DMI_Commands.Speeds.MPH))
        ' The class rounds halves to the even pulse.
        Assert.Equal(2, DMICommands.ConvertToPulses(1D, 2.5D, DMICommands.Units.Feet))
        Assert.Equal(4, DMICommands.ConvertToPulses(1D, 3.5D, DMICommands.Units.Feet))
        ' The class converts miles to feet first too.
        Assert.Equal(17600, DMICommands.ConvertToPulses(0.3D, 1D, DMICommands.Units.Miles))
    End Sub

    <Fact>
    Public Sub ZeroCalibrationIsRejected()
        Assert.Throws(Of ArgumentException)(Function() DMI_Commands.ConvertDistanceToPulses(0D, 1D, DMI_Commands.Units.Miles))
        Assert.Throws(Of ArgumentException)(Function() DMI_Commands.ConvertPulsesToDistance(0D, "14A0", DMI_Commands.Units.Miles))
        Assert.Throws(Of ArgumentException)(Function() DMICommands.ConvertToPulses(0D, 1D, DMICommands.Units.Feet))
    End Sub

End Class
