''' <summary>
''' Provides the same command builders as a module and adds a two-part distance encoding plus
''' conversions from hex device readings back to distance and speed. Command bodies are built from
''' enum choices or pulse counts and suffixed with "|" and the HexCheckSum of the body. The
''' conversion functions work on either side of that: one turns a distance into a pulse count to
''' send, and the others parse hex readings into feet, miles, kilometres or speeds scaled by cal.
''' Module members are shared program-wide, and none of them keeps state between calls.
''' </summary>
Module DMI_Commands

    ''' <summary>
    ''' ":S:Z|21"
    ''' </summary>
    Public ReadOnly Property ClearCommand() As String
        Get
            Return ":S:Z|21"
        End Get
    End Property

    ''' <summary>
    ''' ":R:T|1A"
    ''' </summary>
    Public ReadOnly Property ReadRoadTrackData() As String
        Get
            Return ":R:T|1A"
        End Get
    End Property

    ''' <summary>
    ''' ":R:S|19"
    ''' </summary>
    Public ReadOnly Property ReadUnitStatus() As String
        Get
            Return ":R:S|19"
        End Get
    End Property


    ''' <summary>
    ''' ":R:C0|39"
    ''' </summary>
    Public ReadOnly Property ReadCalibrationData() As String
        Get
            Return ":R:C0|39"
        End Get
    End Property

    Public Function SetBrightness(ByVal opt As BrightnessOptions) As String
        Dim message As String = ""
        Select Case opt
            Case BrightnessOptions.Off
                message = ":S:B0"
            Case BrightnessOptions.Low
                message = ":S:B1"
            Case BrightnessOptions.Medium
                message = ":S:B2"
            Case BrightnessOptions.High
                message = ":S:B3"
            Case Else
                Throw New ArgumentException(String.Format("Invalid arguement: opt={0}", opt.ToString), "opt")
        End Select
        Return String.Format("{0}|{1}", message, HexCheckSum(message))
    End Function

    Public Function SetMode(ByVal opt() As ModeOptions) As String
        Dim message As String = ""
        Dim m As Byte = 0
        For Each o As ModeOptions In opt
            Select Case o
                Case ModeOptions.Hold, ModeOptions.SelfTest, ModeOptions.Remote, ModeOptions.CountDown, ModeOptions.WdsOut
                    m += CByte(o)
                Case Else
                    Throw New ArgumentException(String.Format("Invalid arguement: opt={0}", o.ToString), "opt")
            End Select
        Next
        message = ":S:M" + Convert.ToString(m, 16).ToUpper()
        Return String.Format("{0}|{1}", message, HexCheckSum(message))
    End Function

    Public Function SetDisplay(ByVal opt() As DMI_Commands.DisplayOptions) As String
        Dim message As String = ""
        Dim m As Byte = 0
        For Each o As DisplayOptions In opt
            Select Case o
                Case DisplayOptions.Hold, DisplayOptions.HoldDist, DisplayOptions.HoldSpeed, DisplayOptions.HoldInt, DisplayOptions.IntStrt, DisplayOptions.RMTPDI, DisplayOptions.RMTMemory
                    m += CByte(o)
                Case Else
                    Throw New ArgumentException(String.Format("Invalid arguement: opt={0}", o.ToString), "opt")
            End Select
        Next
        message = ":S:D" + Convert.ToString(m, 16).ToUpper()
        Return String.Format("{0}|{1}", message, HexCheckSum(message))
    End Function

    Public Function SetRange(ByVal pulses As Integer) As String
        Dim message As String = ":S:R0 " + Convert.ToString(pulses, 16).ToUpper()
        Return String.Format("{0}|{1}", message, HexCheckSum(message))
    End Function

    ''' <summary>
    ''' Splits the count into a high part, pulses divided by 65535 and floored, and the remainder,
    ''' each written as unpadded hex. For 70000 pulses the high part is 1 and the remainder is 70000
    ''' − 65535 = 4465 = 0x1171, so the body is ":S:S1 1171". Any count below 65535 gives ":S:S0 "
    ''' followed by the plain hex.
    ''' </summary>
    Public Function SetDist(ByVal pulses As Integer) As String
        Dim msb As String
        Dim lsb As String
        Dim highPart As Integer

        ' pulses / 65535 is Double division, and Math.Floor returns a Double that is narrowed to
        ' Integer on assignment.
        highPart = Math.Floor(pulses / 65535)
        msb = Convert.ToString(highPart, 16).ToUpper
        lsb = Convert.ToString(pulses - (highPart * 65535), 16).ToUpper

        Dim message As String = String.Format(":S:S{0} {1}", msb, lsb)
        Return String.Format("{0}|{1}", message, HexCheckSum(message))
    End Function

    Public Function HexCheckSum(ByVal msg As String) As String
        Dim cs As Integer = 0
        Dim i As Integer

        For i = 0 To msg.Length - 1
            cs += Microsoft.VisualBasic.Asc(msg.Substring(i, 1))
        Next
        cs = cs Mod 256
        Return cs.ToString("X")
    End Function

    ''' <summary>
    ''' Unlike ConvertToPulses, nothing is rounded before the division; the quotient is floored, so
    ''' 1 mile at cal 0.7 gives 5280 / 0.7 = 7542.86 and therefore 7542 pulses.
    ''' </summary>
    Public Function ConvertDistanceToPulses(ByVal cal As Decimal, ByVal value As Decimal, ByVal unit As Units) As Integer
        If cal = 0 Then
            Throw New ArgumentException("cal must be greater than zero.", "cal")
        End If

        Dim actual_value As Decimal = 0

        Select Case unit
            Case Units.Feet
                actual_value = value
            Case Units.Kilometers
                actual_value = CDbl(value) * 3280.8399
            Case Units.Miles
                actual_value = value * 5280
            Case Else
                Throw New ArgumentException(String.Format("Invalid Unit (Unit={0})", unit), "unit")
        End Select

        Return CInt(Math.Floor(actual_value / cal))

    End Function

    ''' <summary>
    ''' Treats the parsed hex count as feet per second, converts it to the requested speed unit,
    ''' multiplies by cal and rounds halves to even. For example, "58" is 88; as MPH that is 88 ×
    ''' 3600 / 5280 = 60, so with cal 1 the result is 60.
    ''' </summary>
    Public Function ConvertPulsesToSpeed(ByVal cal As Decimal, ByVal value As String, ByVal speed As Speeds) As Integer
        Try
            If cal = 0 Then
                Throw New ArgumentException("cal must be greater than zero.", "cal")
            End If

            Dim actual_value As Decimal = 0

            Select Case speed
                Case Speeds.FPS
                    ' With HexNumber, Integer.Parse accepts only hex digits, with no "0x" prefix
                    ' or sign. Text it cannot parse throws into the Catch below.
                    actual_value = CDec(Integer.Parse(value, System.Globalization.NumberStyles.HexNumber))
                Case Speeds.MPH
                    ' The count × 3600 step is Integer arithmetic, so any count above 596523
                    ' overflows and ends in the Catch.
                    actual_value = CDec(((Integer.Parse(value, System.Globalization.NumberStyles.HexNumber) * 3600) / 5280))
                Case Speeds.KmH
                    actual_value = CDec(((Integer.Parse(value, System.Globalization.NumberStyles.HexNumber) * 3600) / 3280.8399))
                Case Else
                    Throw New ArgumentException(String.Format("Invalid Speed (Speed={0})", speed), "speed")
            End Select

            Return Convert.ToInt32(Math.Round((actual_value * cal), 0))
        Catch ex As Exception
            ' Every failure, including the zero cal check inside the Try, ends here. After the
            ' message the function leaves the Try without a Return and gives the Integer default,
            ' 0.
            MessageBox.Show(ex.ToString())
        End Try

    End Function

    ''' <summary>
    ''' Parses value as a hex count of feet into a Long, which allows larger readings than the
    ''' Integer used for speed. It then converts to the requested unit and multiplies by cal without
    ''' rounding. For example, "14A0" is 5280 feet, so Miles gives 1 and cal 0.5 returns 0.5. The
    ''' zero cal check here sits outside any handler, so its exception reaches the caller.
    ''' </summary>
    Public Function ConvertPulsesToDistance(ByVal cal As Decimal, ByVal value As String, ByVal unit As Units) As Decimal
        If cal = 0 Then
            Throw New ArgumentException("cal must be greater than zero.", "cal")
        End If

        Dim actual_value As Decimal = 0

        Select Case unit
            Case Units.Feet
                actual_value = CDec(Long.Parse(value, System.Globalization.NumberStyles.HexNumber))
            Case Units.Kilometers
                actual_value = CDec((Long.Parse(value, System.Globalization.NumberStyles.HexNumber) / 3280.8399))
            Case Units.Miles
                actual_value = CDec((Long.Parse(value, System.Globalization.NumberStyles.HexNumber) / 5280))
            Case Else
                Throw New ArgumentException(String.Format("Invalid Unit (Unit={0})", unit), "unit")
        End Select

        Return (actual_value * cal)
    End Function


    Public Enum Annunciator As Integer
        KM_DIST
        FT_DIST
        MI_DIST
        DecimalPointDist
        DownCountArrow
        AEC
        IntervalSign
        MarkCodeSign
        DecimalPointInterval
        ProgramNumber
        KPH_Speed
        HundredsDigitSpeed
        DisplayHeaders
        MPH_Speed
        CountHold
        DisplayHold
        Remote
        Calibrate
        FT_Speed
    End Enum

    Public Enum BrightnessOptions As Integer
        Off
        Low
        Medium
        High
    End Enum

    Public Enum ModeOptions As Integer
        Hold = &H1
        SelfTest = &H2
        Remote = &H4
        CountDown = &H8
        WdsOut = &H10
    End Enum

    Public Enum DisplayOptions As Integer
        Hold = &H1
        HoldDist = &H2
        HoldSpeed = &H4
        HoldInt = &H8
        IntStrt = &H10 + &H4
        RMTPDI = &H40
        RMTMemory = &H80
    End Enum

    Public Enum Units As Integer
        Feet
        Miles
        Kilometers
    End Enum

    ''' <summary>
    ''' Selects the output unit of ConvertPulsesToSpeed; the members are 0, 1 and 2 in declared
    ''' order.
    ''' </summary>
    Public Enum Speeds As Integer
        FPS
        MPH
        KmH
    End Enum

End Module
