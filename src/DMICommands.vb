''' <summary>
''' Builds text commands for a device. Each command is a body such as ":S:B2" followed by "|" and
''' the HexCheckSum of that body. The Set functions either pick a fixed body or sum enum flags into
''' a hex byte, then append the checksum. The read and clear properties return fixed strings of the
''' same shape. ConvertToPulses turns a distance into a whole pulse count, which SetRange or
''' SetDistance encode as hex, and because every member is Shared and keeps no state, calls can come
''' in any order.
''' </summary>
Public Class DMICommands

    ''' <summary>
    ''' ":S:Z|21"
    ''' </summary>
    Public Shared ReadOnly Property ClearCommand() As String
        Get
            Return ":S:Z|21"
        End Get
    End Property

    ''' <summary>
    ''' ":R:T|1A"
    ''' </summary>
    Public Shared ReadOnly Property ReadRoadTrackData() As String
        Get
            Return ":R:T|1A"
        End Get
    End Property

    ''' <summary>
    ''' ":R:S|19"
    ''' </summary>
    Public Shared ReadOnly Property ReadUnitStatus() As String
        Get
            Return ":R:S|19"
        End Get
    End Property


    ''' <summary>
    ''' ":R:C0|39"
    ''' </summary>
    Public Shared ReadOnly Property ReadCalibrationData() As String
        Get
            Return ":R:C0|39"
        End Get
    End Property

    ''' <summary>
    ''' Off gives the body ":S:B0", whose character codes sum to 58+83+58+66+48 = 313; 313 Mod 256 =
    ''' 57, so the result is ":S:B0|39". The Else branch catches integers cast to the enum that name
    ''' no level.
    ''' </summary>
    Public Shared Function SetBrightness(ByVal opt As BrightnessOptions) As String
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

    ''' <summary>
    ''' Flag values are added, not combined bit by bit, so each option belongs in the array at most
    ''' once: Hold given twice adds up to 2, the same byte as SelfTest. Hold with WdsOut gives 0x11
    ''' and the body ":S:M11", and an empty array gives ":S:M0".
    ''' </summary>
    Public Shared Function SetMode(ByVal opt() As ModeOptions) As String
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

    ''' <summary>
    ''' Sums flags the same way SetMode does. IntStrt is 0x14, so it sets the same 0x04 bit as
    ''' HoldSpeed. HoldDist with RMTPDI gives the body ":S:D42".
    ''' </summary>
    Public Shared Function SetDisplay(ByVal opt() As DMICommands.DisplayOptions) As String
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

    ''' <summary>
    ''' The count is written as unpadded uppercase hex, so 1000 pulses gives the body ":S:R0 3E8".
    ''' </summary>
    Public Shared Function SetRange(ByVal pulses As Integer) As String
        Dim message As String = ":S:R0 " + Convert.ToString(pulses, 16).ToUpper()
        Return String.Format("{0}|{1}", message, HexCheckSum(message))
    End Function

    Public Shared Function SetDistance(ByVal pulses As Integer) As String
        Dim message As String = ":S:S0 " + Convert.ToString(pulses, 16).ToUpper()
        Return String.Format("{0}|{1}", message, HexCheckSum(message))
    End Function

    ''' <summary>
    ''' Sums the character codes of msg and keeps the low byte, formatted as one or two uppercase
    ''' hex digits with no zero padding. A sum of 266 gives "A", not "0A", and an empty msg gives
    ''' "0".
    ''' </summary>
    Public Shared Function HexCheckSum(ByVal msg As String) As String
        Dim cs As Integer = 0
        Dim i As Integer

        For i = 0 To msg.Length - 1
            cs += Microsoft.VisualBasic.Asc(msg.Substring(i, 1))
        Next
        cs = cs Mod 256
        Return cs.ToString("X")
    End Function

    ''' <summary>
    ''' cal acts as feet per pulse: the value is rounded to whole feet and then divided by cal, so 1
    ''' mile at cal 0.5 gives 5280 / 0.5 = 10560 pulses. Math.Round on Decimal rounds halves to
    ''' even, so 2.5 becomes 2.
    ''' </summary>
    Public Shared Function ConvertToPulses(ByVal cal As Decimal, ByVal value As Decimal, ByVal unit As Units) As Integer
        If cal = 0 Then
            Throw New ArgumentException("cal must be greater than zero.", "cal")
        End If

        Select Case unit
            Case Units.Feet
                value = Convert.ToInt32(Math.Round(value))
            Case Units.Kilometers
                ' 3280.8399 is feet per kilometre; this product is computed as a Double and stored
                ' back into the Decimal value.
                value = Math.Round((Convert.ToDouble(value) * 3280.8399))
            Case Units.Miles
                value = Math.Round(value * 5280)
            Case Else
                Throw New ArgumentException(String.Format("Invalid Unit (Unit={0})", unit), "unit")
        End Select

        Return Convert.ToInt32(Math.Round(value / cal, 0))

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

End Class
