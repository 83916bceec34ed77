''' <summary>
''' Checks the serial manager against the simulated device, and the string cipher helpers. The first
''' test opens, closes and reopens the port before writing, so a reply shows that the reopened port
''' still raises IncomingMessage. It then switches to hex mode, writes a hex-encoded read and waits
''' for a hex-encoded reply. The second test encrypts and then decrypts with one key, and expects
''' the original text back.
''' </summary>
Public Class CommManagerTests

    <Fact>
    Public Sub APortClosedAndOpenedAgainOrReadInHexStillReportsTheReplies()
        Using dmi As New DMITests.SimulatedDMI("0.3", "30")
            Dim comm As New CommManager("9600", "None", "One", "8", dmi.Port, New RichTextBox())
            Dim replies As New List(Of String)
            AddHandler comm.IncomingMessage, Sub(m)
                                                 SyncLock replies
                                                     replies.Add(m)
                                                 End SyncLock
                                             End Sub
            comm.OpenPort()
            comm.ClosePort()
            comm.OpenPort()
            comm.WriteData(DMI_Commands.ReadCalibrationData)
            WaitFor(Function() replies.Contains(":C0 12C|73"))
            ' ":R:C0|39" and a line end, written as hex; the reply comes back as hex too.
            comm.CurrentTransmissionType = CommManager.TransmissionType.Hex
            comm.WriteData("3A 52 3A 43 30 7C 33 39 0A")
            WaitFor(Function() replies.Any(Function(r) r.StartsWith("3A 43 30")))
            comm.ClosePort()
        End Using
    End Sub

    <Fact>
    Public Sub DecryptingGivesBackTheWholeText()
        Dim key As String = "key"
        Assert.Equal("two words", Crypto.DecryptString128Bit(Crypto.EncryptString128Bit("two words", key), key))
    End Sub

End Class
