' Stand-in for the distance measuring instrument (DMI) on the serial port, because there is no such
' device here. It plays the instrument at the far end of a socat pseudo-terminal pair (README) and
' answers the commands the program speaks: read calibration, set distance, set mode, read track data.
' Usage: mono DMISimulator.exe [port] [feet per pulse] [speed in mph]
'        (defaults /tmp/visrate-dmi-sim, 0.3 and 30). Each command and reply is logged on standard output.
Module Simulator

    Private feetPerPulse As Double = 0.3
    Private pulsesPerSecond As Double
    ' Distance in pulses, the mode bits (Hold 1, CountDown 8) and the range in pulses.
    Private pulses As Double
    Private mode As Integer = 1
    Private range As Integer
    Private lastTick As DateTime = DateTime.Now

    Sub Main(ByVal args As String())
        Dim port As String = If(args.Length > 0, args(0), "/tmp/visrate-dmi-sim")
        If args.Length > 1 Then feetPerPulse = Double.Parse(args(1), Globalization.CultureInfo.InvariantCulture)
        Dim mph As Double = If(args.Length > 2, Double.Parse(args(2), Globalization.CultureInfo.InvariantCulture), 30)
        pulsesPerSecond = mph * 5280 / 3600 / feetPerPulse
        Using input As New IO.StreamReader(New IO.FileStream(port, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), Text.Encoding.ASCII), _
              output As New IO.FileStream(port, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Console.WriteLine("DMI simulator on {0}: {1} ft per pulse, {2} mph", port, feetPerPulse, mph)
            Dim line As String = input.ReadLine()
            While line IsNot Nothing
                Dim reply As String = Answer(line.Trim())
                Console.WriteLine("< {0}" & vbLf & "> {1}", line.Trim(), reply)
                ' About a millisecond a character, as at 9600 baud.
                Threading.Thread.Sleep(reply.Length)
                Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(reply)
                output.Write(bytes, 0, bytes.Length)
                output.Flush()
                line = input.ReadLine()
            End While
        End Using
    End Sub

    ''' <summary>
    ''' A command is text, a bar and its checksum; a wrong checksum or an unknown command gets "N".
    ''' </summary>
    Private Function Answer(ByVal command As String) As String
        Advance()
        Dim bar As Integer = command.LastIndexOf("|")
        If bar < 0 OrElse Not String.Equals(CheckSum(command.Substring(0, bar)), command.Substring(bar + 1), StringComparison.OrdinalIgnoreCase) Then Return Reply("N")
        command = command.Substring(0, bar)
        If command = ":R:C0" Then
            Return Reply(String.Format("C0 {0:X}", CLng(feetPerPulse * 1000)))
        ElseIf command = ":R:T" Then
            Dim speed As Long = If((mode And 1) = 0, CLng(pulsesPerSecond), 0)
            Return Reply(String.Format("T{0:X} {1:X} {2:X} {3:X}", speed, CLng(Math.Floor(pulses)), range, mode))
        ElseIf command.StartsWith(":S:M") Then
            mode = Convert.ToInt32(command.Substring(4), 16)
        ElseIf command.StartsWith(":S:S") Then
            ' The program splits the count at 65535: ":S:S<high> <low>".
            Dim parts As String() = command.Substring(4).Split(" "c)
            pulses = Convert.ToInt64(parts(0), 16) * 65535 + Convert.ToInt64(parts(1), 16)
        ElseIf command.StartsWith(":S:R0 ") Then
            range = Convert.ToInt32(command.Substring(6), 16)
        Else
            Return Reply("N")
        End If
        Return Reply("Y")
    End Function

    ''' <summary>
    ''' Counts the distance on at the steady speed since the last command, down when CountDown is
    ''' set, and not at all while Hold is set.
    ''' </summary>
    Private Sub Advance()
        Dim now As DateTime = DateTime.Now
        If (mode And 1) = 0 Then
            pulses += If((mode And 8) = 8, -1, 1) * pulsesPerSecond * (now - lastTick).TotalSeconds
            If pulses < 0 Then pulses = 0
        End If
        lastTick = now
    End Sub

    ''' <summary>
    ''' Replies carry no line end and always two checksum digits.
    ''' </summary>
    Private Function Reply(ByVal body As String) As String
        Return String.Format(":{0}|{1}", body, CheckSum(":" & body).PadLeft(2, "0"c))
    End Function

    ''' <summary>
    ''' The low byte of the sum of the character codes, in hex.
    ''' </summary>
    Private Function CheckSum(ByVal text As String) As String
        Dim sum As Integer = 0
        For Each c As Char In text
            sum += AscW(c)
        Next
        Return (sum Mod 256).ToString("X")
    End Function

End Module
