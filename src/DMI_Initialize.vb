Public Class DMI_Initialize

#Region "Global Declararions"

    ' object to help with serial port communication
    Private _comm As CommManager
    ' name of serial port to use
    Private _serialPort As String
    ' segment BMP total
    Private _segBMP As Decimal
    ' DMI calibration value
    Private _cal As Decimal
    ' read only property
    Public ReadOnly Property CalibrationRatio() As Decimal
        Get
            ' Continue is only enabled after the distance acknowledgement, and that step is only
            ' entered after a calibration reply is parsed, so this value is meaningful when the
            ' dialog returns OK.
            Return _cal
        End Get
    End Property


#End Region

#Region "Delegates"

    Private Delegate Sub ProcessIncomingMessageDelegate(ByVal msg As String)
    Private Delegate Sub SetButtonEnabledDelegate(ByVal _enabled As Boolean)

#End Region


#Region "Enums"

    Private Enum DMI_Step As Integer
        Connect = 0
        Calibrate = 1
        Distance = 2
    End Enum

#End Region

#Region "Variables"

    ''' <summary>
    ''' Decides which row SetFailed marks and whether a "Y" reply is accepted.
    ''' </summary>
    Private _currStep As DMI_Step

#End Region

#Region "Constructor"

    Public Sub New(ByVal SerialPort As String, ByVal SegmentBMP As Decimal)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _serialPort = SerialPort
        _segBMP = SegmentBMP

        lblCal.Text = "connecting"
        lblDist.Text = ""
        lblPort.Text = ""

    End Sub

#End Region

#Region "Processing Methods"

    Private Sub ProcessIncomingMessage(ByVal message As String)
        Try
            If message.Length > 0 AndAlso _
               message.Contains("|") Then
                ' get rid of command character
                If message.StartsWith(":") Then
                    message = message.Substring(1)
                End If

                ' first character of message is the response type
                ' (Calibrate, Set distance, Transmit distance)
                Dim _responseType As String = message.Substring(0, 1)
                ' throw away response type from message
                message = message.Substring(1, message.IndexOf("|") - 1)
                Select Case _responseType
                    Case "T"  ' data transmission
                        SetFailed()
                    Case "C"  ' calibrate
                        ' The second space-separated piece is hex and scaled by 1/1000, e.g.
                        ' "1F40" is 8000, giving a calibration of 8. A bad hex piece throws and is
                        ' reported through the Catch as a failure.
                        Dim _pieces As String() = message.Split(" ")
                        timeOut.Stop()
                        If _pieces.Length > 1 Then
                            ' number of pulses for one mile
                            _cal = Long.Parse(_pieces(1), System.Globalization.NumberStyles.HexNumber) / 1000.0
                            ' update ui
                            picCal.Image = ImageList1.Images(1)
                            lblCal.Text = _cal.ToString
                            lblDist.Text = "setting"
                            ' set main distance
                            _currStep = DMI_Step.Distance
                            ' The distance in pulses is derived from _cal, so it can only be sent
                            ' after the calibration reply. The step must be Distance before
                            ' writing so the "Y" reply is accepted.
                            _comm.WriteData(DMI_Commands.SetDist(DMI_Commands.ConvertDistanceToPulses(_cal, _segBMP, DMI_Commands.Units.Miles)))
                            timeOut.Start()
                        Else
                            SetFailed()
                        End If
                    Case "S"  ' set distance
                        SetFailed()
                    Case "Y"  ' set acknowlegement
                        ' An acknowledgement only counts as success while the distance is being
                        ' set; at any other step it is treated as an error.
                        If _currStep = DMI_Step.Distance Then
                            timeOut.Stop()
                            picDist.Image = ImageList1.Images(1)
                            lblDist.Text = _segBMP.ToString()
                            btnContinue.Invoke(New SetButtonEnabledDelegate(AddressOf SetContinueEnabled), True)
                        Else
                            SetFailed()
                        End If
                    Case "N"  ' set not acknowledge
                        SetFailed()
                    Case Else
                        SetFailed()
                End Select
            End If

        Catch ex As Exception
            SetFailed()
        End Try
    End Sub

    ''' <summary>
    ''' Invoke blocks this thread until the message has been handled on the form thread, so replies
    ''' are processed one at a time.
    ''' </summary>
    Private Sub Communication_IncomingMessage(ByVal message As String)
        ' this event occurs on a different thread than the form
        ' so, we must ensure that any updating of the form
        ' occurs on the form thread rather than the communication thread
        Me.Invoke(New ProcessIncomingMessageDelegate(AddressOf ProcessIncomingMessage), message)
    End Sub

    ''' <summary>
    ''' Connect failures are shown by the Catch blocks in Load and btnTry_Click; here only the
    ''' calibrate and distance rows are marked.
    ''' </summary>
    Private Sub SetFailed()
        ' Stopping first keeps the timer from raising SetFailed again every 5000 ms after a
        ' failure.
        timeOut.Stop()
        ' there is an error of some kind
        Select Case _currStep
            Case DMI_Step.Calibrate
                picCal.Image = ImageList1.Images(2)
                lblCal.Text = "failed"
            Case DMI_Step.Distance
                picDist.Image = ImageList1.Images(2)
                lblDist.Text = "failed"
        End Select

        ' failure allows for retry
        btnTry.Invoke(New SetButtonEnabledDelegate(AddressOf SetTryEnabled), True)

    End Sub

#End Region

#Region "Event Handlers"

    Private Sub timeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeOut.Tick
        SetFailed()
    End Sub

    Private Sub SetTryEnabled(ByVal _enabled As Boolean)
        btnTry.Enabled = _enabled
    End Sub

    Private Sub SetContinueEnabled(ByVal _enabled As Boolean)
        btnContinue.Enabled = _enabled
    End Sub

    Private Sub DMI_Initialize_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DestroyComm()
    End Sub

    Private Sub DMI_Initialize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Connect is the step in force if the port cannot be created or opened.
            _currStep = DMI_Step.Connect
            ' create and open new serial communication
            _comm = New CommManager("9600", "None", "One", "8", _serialPort, New RichTextBox())
            lblPort.Text = _serialPort.ToUpper
            ' event setup for microcontroller communication
            AddHandler _comm.IncomingMessage, AddressOf Communication_IncomingMessage
            ' open serial comm port
            _comm.OpenPort()
            ' update status
            picConnect.Image = ImageList1.Images(1)
            ' move to next step
            _currStep = DMI_Step.Calibrate
            ' send calib command
            _comm.WriteData(DMI_Commands.ReadCalibrationData)
            ' wait X milliseconds for answer before failing (timeOut.Tick)
            timeOut.Start()
        Catch ex As Exception
            ' typicaly means port doesn't exist on this machine
            ' update status
            picConnect.Image = ImageList1.Images(2)
            lblPort.Text = "failed"
            btnTry.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the Load sequence after closing the previous port, so the same port name can be
    ''' opened again.
    ''' </summary>
    Private Sub btnTry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTry.Click
        ' disable "try_again" button
        btnTry.Enabled = False
        ' close out port from previous connect attempt
        DestroyComm()
        ' reset controls
        lblCal.Text = ""
        lblDist.Text = ""
        lblPort.Text = "connecting"

        ' Image indexes follow ImageList1: 0 none, 1 complete, 2 failed.
        picConnect.Image = ImageList1.Images(0)
        picCal.Image = ImageList1.Images(0)
        picDist.Image = ImageList1.Images(0)

        Try
            _currStep = DMI_Step.Connect
            ' create and open new serial communication
            _comm = New CommManager("9600", "None", "One", "8", _serialPort, New RichTextBox())
            lblPort.Text = _serialPort.ToUpper
            ' event setup for microcontroller communication
            AddHandler _comm.IncomingMessage, AddressOf Communication_IncomingMessage
            ' open serial comm port
            _comm.OpenPort()
            ' update status
            picConnect.Image = ImageList1.Images(1)
            ' move to next step
            _currStep = DMI_Step.Calibrate
            ' send calib command
            _comm.WriteData(DMI_Commands.ReadCalibrationData)
            ' wait X milliseconds for answer before failing (timeOut.Tick)
            timeOut.Start()
        Catch ex As Exception
            ' typicaly means port doesn't exist on this machine
            ' update status
            picConnect.Image = ImageList1.Images(2)
            lblPort.Text = "failed"
            btnTry.Enabled = True
        End Try

    End Sub

#End Region

#Region "Helpers"

    ''' <summary>
    ''' _comm is Nothing if creating the port failed, so this can still run from FormClosing.
    ''' </summary>
    Private Sub DestroyComm()
        ' destroy port
        If Not _comm Is Nothing Then
            _comm.ClosePort()
            _comm = Nothing
        End If
    End Sub

#End Region

End Class
