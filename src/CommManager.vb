Imports System.Text
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Public Class CommManager

    ' Members
    Private _baudRate As String = String.Empty
    ''' <summary>
    ''' Like _baudRate above, these settings stay strings until OpenPort parses them, so a bad value
    ''' is only caught there, and OpenPort then returns False.
    ''' </summary>
    Private _parity As String = String.Empty
    Private _stopBits As String = String.Empty
    Private _dataBits As String = String.Empty
    Private _portName As String = String.Empty
    Private _transType As TransmissionType
    Private _displayWindow As RichTextBox
    ''' <summary>
    ''' _msg and _type hold the latest message and its kind; both are written from the UI thread and
    ''' the port's event thread, and DoDisplay reads them.
    ''' </summary>
    Private _msg As String
    Private _type As MessageType
    ''' <summary>
    ''' Indexed by a MessageType value, so the order must match the enum: Incoming blue, Outgoing
    ''' green, Normal black, Warning orange, Error red.
    ''' </summary>
    Private MessageColor() As Color = {Color.Blue, Color.Green, Color.Black, Color.Orange, Color.Red}
    ''' <summary>
    ''' One SerialPort serves the object's whole life; OpenPort reconfigures and reopens it rather
    ''' than creating a new one.
    ''' </summary>
    Private comPort As New SerialPort()
    ''' <summary>
    ''' Set by HexToByte: False after input with an odd digit count, which makes WriteData's Hex
    ''' branch show the error instead of writing.
    ''' </summary>
    Private write As Boolean = True

    ' Events
    Public Event IncomingMessage(ByVal message As String)

    'Properties
    Public ReadOnly Property WriteBuffer() As Integer
        Get
            If comPort Is Nothing Then
                Return 0
            Else
                If comPort.IsOpen Then
                    Return comPort.BytesToWrite
                Else
                    Return 0
                End If
            End If
        End Get
    End Property
    Public Property StopBits() As String
        Get
            Return _stopBits
        End Get
        Set(ByVal value As String)
            _stopBits = value
        End Set
    End Property
    Public Property DataBits() As String
        Get
            Return _dataBits
        End Get
        Set(ByVal value As String)
            _dataBits = value
        End Set
    End Property
    Public Property PortName() As String
        Get
            Return _portName
        End Get
        Set(ByVal value As String)
            _portName = value
        End Set
    End Property
    Public Property CurrentTransmissionType() As TransmissionType
        Get
            Return _transType
        End Get
        Set(ByVal value As TransmissionType)
            _transType = value
        End Set
    End Property
    Public Property DisplayWindow() As RichTextBox
        Get
            Return _displayWindow
        End Get
        Set(ByVal value As RichTextBox)
            _displayWindow = value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return _msg
        End Get
        Set(ByVal value As String)
            _msg = value
        End Set
    End Property
    Public Property Type() As MessageType
        Get
            Return _type
        End Get
        Set(ByVal value As MessageType)
            _type = value
        End Set
    End Property
    Public Property BaudRate() As String
        Get
            Return _baudRate
        End Get
        Set(ByVal value As String)
            _baudRate = value
        End Set
    End Property
    Public Property Parity() As String
        Get
            Return _parity
        End Get
        Set(ByVal value As String)
            _parity = value
        End Set
    End Property

    'Constructor
    Public Sub New(ByVal baud As String, ByVal par As String, ByVal sBits As String, ByVal dBits As String, ByVal name As String, ByVal rtb As RichTextBox)
        ' Settings are stored as given and the port stays closed; OpenPort applies them and opens
        ' the port.
        _baudRate = baud
        _parity = par
        _stopBits = sBits
        _dataBits = dBits
        _portName = name
        _displayWindow = rtb
        AddHandler comPort.DataReceived, AddressOf comPort_DataReceived
    End Sub

    ''' <summary>
    ''' Settings start empty, so they must be set through the properties before OpenPort, whose
    ''' Integer.Parse would otherwise throw and make it return False.
    ''' </summary>
    Public Sub New()
        _baudRate = String.Empty
        _parity = String.Empty
        _stopBits = String.Empty
        _dataBits = String.Empty
        _portName = "COM1"
        _displayWindow = Nothing
        AddHandler comPort.DataReceived, AddressOf comPort_DataReceived
    End Sub

    ''' <summary>
    ''' Sends one message in the current transmission type and echoes it as Outgoing, after first
    ''' giving the reply to the previous Text command a short time to arrive.
    ''' </summary>
    Public Sub WriteData(ByVal msg As String)
        Dim tries = 1
        ' commandProcessed starts True, so the first send never waits; otherwise at most ten
        ' passes each drain pending input or sleep 10 ms, and the send goes ahead regardless.
        While commandProcessed = False And tries <= 10
            tries += 1
            If comPort.BytesToRead > 0 Then
                ' A Nothing sender makes the handler's TryEnter use a zero timeout, so if the
                ' port's thread is already reading, this pass returns at once instead of blocking.
                comPort_DataReceived(Nothing, Nothing)
            Else
                Thread.Sleep(10)
            End If
        End While


        Select Case CurrentTransmissionType
            Case TransmissionType.Text
                'first make sure the port is open
                'if its not open then open it
                If Not (comPort.IsOpen = True) Then
                    comPort.Open()
                End If
                'send the message to the port
                commandProcessed = False
                ' commandProcessed was cleared just before, so the next WriteData waits until
                ' BufferCommand has cut a complete reply; WriteLine appends the port's NewLine
                ' string, by default a line feed.
                comPort.WriteLine(msg)
                'display the message
                Type = MessageType.Outgoing
                Message = msg & Environment.NewLine
                DisplayData(Type, Message)
            ' Input such as "0A FF" is sent as raw bytes; an odd digit count or a non-hex pair
            ' ends in an Error message instead.
            Case TransmissionType.Hex
                Try
                    'convert the message to byte array
                    Dim newMsg As Byte() = HexToByte(msg)
                    ' HexToByte has already set Message to "Invalid format" and Type to Error, so
                    ' this shows that error.
                    If Not write Then
                        DisplayData(Type, Message)
                    Else

                        comPort.Write(newMsg, 0, newMsg.Length)
                        Me.Type = MessageType.Outgoing
                        Me.Message = ByteToHex(newMsg) & Environment.NewLine
                        DisplayData(Me.Type, Me.Message)
                    End If
                Catch ex As FormatException
                    'display error message
                    Type = MessageType.Error
                    Message = ex.Message & Environment.NewLine
                    DisplayData(Type, Message)
                Finally
                    DisplayWindow.SelectAll()
                End Try

            ' Reached only for a TransmissionType value other than Text and Hex; msg is written
            ' with no line terminator.
            Case Else
                If Not (comPort.IsOpen = True) Then
                    comPort.Open()
                End If
                'send the message to the port
                comPort.Write(msg)
                'display the message
                Me.Type = MessageType.Outgoing
                Me.Message = msg & Environment.NewLine
                DisplayData(MessageType.Outgoing, msg & Environment.NewLine)
        End Select

    End Sub


    ''' <summary>
    ''' Spaces are dropped before the length check: "0A FF" becomes "0AFF", giving bytes 10 and 255,
    ''' while "0A F" has 3 digits and returns Nothing with the Error state set.
    ''' </summary>
    Private Function HexToByte(ByVal msg As String) As Byte()
        'remove any spaces from the string
        If (msg.Replace(" ", "").Length Mod 2 = 0) Then


            Message = msg
            _msg = msg.Replace(" ", "")
            'create a byte array the length of the
            'divided by 2 (Hex is 2 characters in length)
            Dim comBuffer As Byte() = New [Byte](Message.Length / 2 - 1) {}
            For i As Integer = 0 To Message.Length - 1 Step 2
                ' A pair that is not hex, such as "G1", makes Convert.ToByte throw
                ' FormatException, which WriteData's Hex branch catches and displays.
                comBuffer(CInt(i / 2)) = System.Convert.ToByte(Message.Substring(i, 2), 16)
            Next
            write = True
            Return comBuffer
        Else
            Message = "Invalid format"
            Type = MessageType.Error
            write = False
            Return Nothing
        End If

    End Function


    ''' <summary>
    ''' Each byte becomes two upper-case hex digits and a space, so {10, 255} gives "0A FF " with a
    ''' trailing space.
    ''' </summary>
    Private Function ByteToHex(ByVal comByte As Byte()) As String
        'create a new StringBuilder object
        Dim builder As New StringBuilder(comByte.Length * 3)
        'loop through each byte in the array
        For Each data As Byte In comByte
            ' Convert the byte to a string and add to the stringbuilder
            builder.Append(System.Convert.ToString(data, 16).ToUpper().PadLeft(2, "0"c).PadRight(3, " "c))
        Next
        'return the converted value
        Return builder.ToString().ToUpper()
    End Function

    <STAThread()>
    Private Sub DisplayData(ByVal type As MessageType, ByVal msg As String)
    End Sub

    ''' <summary>
    ''' Appends the shared Message in bold, coloured by the shared Type, then scrolls to it; because
    ''' it touches a RichTextBox, it must run on that control's UI thread.
    ''' </summary>
    Private Sub DoDisplay(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DisplayWindow.SelectedText = [String].Empty
        DisplayWindow.SelectionFont = New Font(DisplayWindow.SelectionFont, FontStyle.Bold)
        DisplayWindow.SelectionColor = MessageColor(Type)
        DisplayWindow.AppendText(Message)
        DisplayWindow.ScrollToCaret()

    End Sub


    ''' <summary>
    ''' Closes the port if it is open so new settings take effect, then parses StopBits and Parity
    ''' by enum name, such as "One" or "Even", the names the Set helpers list; any failure returns
    ''' False.
    ''' </summary>
    Public Function OpenPort() As Boolean

        Try
            'first make sure the port is not open (again)
            If comPort.IsOpen = True Then
                comPort.Close()
            End If
            'set property values
            comPort.BaudRate = Integer.Parse(_baudRate)
            comPort.DataBits = Integer.Parse(_dataBits)
            comPort.StopBits = CType([Enum].Parse(GetType(System.IO.Ports.StopBits), _stopBits), System.IO.Ports.StopBits)
            comPort.Parity = CType([Enum].Parse(GetType(System.IO.Ports.Parity), _parity), System.IO.Ports.Parity)
            comPort.PortName = _portName
            'ClosePort removed the receive handler: attach it again, once
            RemoveHandler comPort.DataReceived, AddressOf comPort_DataReceived
            AddHandler comPort.DataReceived, AddressOf comPort_DataReceived

            'now open things
            comPort.Open()

            Type = MessageType.Normal
            Message = "Port opened at " & DateTime.Now & Environment.NewLine
            DisplayData(Type, Message)
            Return True
        Catch ex As Exception
            'display error message
            DisplayData(MessageType.Error, ex.Message)
            Return False
        End Try
    End Function

    'close the selected com port
    Public Sub ClosePort()
        'is the port Open? If so close it
        If comPort.IsOpen = True Then
            'unsubscribe events
            RemoveHandler comPort.DataReceived, AddressOf comPort_DataReceived
            ' Unread input and unsent output are dropped, and DoEvents lets queued UI messages run
            ' before Close; only OpenPort attaches the receive handler again.
            comPort.DiscardInBuffer()
            comPort.DiscardOutBuffer()
            System.Windows.Forms.Application.DoEvents()
            Try
                'close the port
                comPort.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Text-mode input carried over between DataReceived calls; it starts as Nothing, which VB
    ''' string concatenation treats as empty.
    ''' </summary>
    Private _receivedCommand As String
    ''' <summary>
    ''' Appends a chunk and cuts off every complete command, each ending two characters after its
    ''' first "|"; an incomplete tail stays buffered for the next chunk.
    ''' </summary>
    Private Sub BufferCommand(ByVal text As String)
        _receivedCommand += text
        Dim command As String
        ' Example: "AB|12XY" has "|" at 2 and 2 + 2 < 7, so "AB|12" is raised and "XY" is kept;
        ' "AB|1" fails 4 < 4 and waits for more input.
        While _receivedCommand.Contains("|") AndAlso _receivedCommand.IndexOf("|") + 2 < _receivedCommand.Length
            command = _receivedCommand.Substring(0, _receivedCommand.IndexOf("|") + 3)
            commandProcessed = True
            _receivedCommand = _receivedCommand.Substring(command.Length)
            ' Raised on whichever thread called in, the port's event thread or the UI thread
            ' through WriteData, so handlers that touch controls must marshal.
            RaiseEvent IncomingMessage(command)
        End While
    End Sub
    ''' <summary>
    ''' True when no Text reply is pending: WriteData clears it before each WriteLine, and
    ''' BufferCommand sets it when a command is cut.
    ''' </summary>
    Dim commandProcessed As Boolean = True
    Private ReadOnly receiveLock As New Object
    'response to the DataReceived event
    Private Sub comPort_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        'the port's thread waits its turn; WriteData's own call (sender Nothing) gives way while a
        'reply is being read, so the command buffer is changed by one thread at a time
        If Not Monitor.TryEnter(receiveLock, If(sender Is Nothing, 0, Timeout.Infinite)) Then Exit Sub
        ' The Try starts only after the lock is taken, so the Finally's Monitor.Exit never runs
        ' for a failed TryEnter.
        Try

            Select Case CurrentTransmissionType
                Case TransmissionType.Text
                    Try
                        Type = MessageType.Incoming
                        ' ReadExisting returns whatever has arrived, which may be part of a
                        ' command or several commands, hence the buffering.
                        BufferCommand(comPort.ReadExisting())
                    Catch ex As Exception

                    End Try
                Case TransmissionType.Hex
                    ' Reads exactly the bytes available now and raises them as one hex line; bytes
                    ' arriving later come in a separate event, so nothing is framed.
                    Dim bytes As Integer = comPort.BytesToRead
                    Dim comBuffer As Byte() = New [Byte](bytes - 1) {}
                    comPort.Read(comBuffer, 0, bytes)
                    Type = MessageType.Incoming
                    Message = ByteToHex(comBuffer) & Environment.NewLine
                    RaiseEvent IncomingMessage(Message)
                Case Else

                    Dim str As String = comPort.ReadExisting()
                    Type = MessageType.Incoming
                    Message = str & Environment.NewLine
            End Select

        Catch ex As Exception
            ' Any read failure is passed to listeners as an empty message rather than thrown on
            ' the port's thread.
            RaiseEvent IncomingMessage("")
        Finally
            Monitor.Exit(receiveLock)
        End Try
    End Sub
    ''' <summary>
    ''' obj must be a ComboBox or CType throws InvalidCastException; items are appended without
    ''' clearing, so a second call lists each name twice.
    ''' </summary>
    Public Shared Sub SetParityValues(ByVal obj As Object)
        For Each str As String In [Enum].GetNames(GetType(System.IO.Ports.Parity))
            CType(obj, System.Windows.Forms.ComboBox).Items.Add(str)
        Next
    End Sub

    Public Shared Sub SetStopBitValues(ByVal obj As Object)
        For Each str As String In [Enum].GetNames(GetType(System.IO.Ports.StopBits))
            CType(obj, System.Windows.Forms.ComboBox).Items.Add(str)
        Next
    End Sub

    Public Shared Sub SetPortNameValues(ByVal obj As Object)
        For Each str As String In SerialPort.GetPortNames()
            CType(obj, System.Windows.Forms.ComboBox).Items.Add(str)
        Next
    End Sub

    'define the message types for sending events
    Public Enum MessageType
        Incoming
        Outgoing
        Normal
        Warning
        [Error]
    End Enum

    'enumerate the different transmission types
    Public Enum TransmissionType
        Text
        Hex
    End Enum
End Class


#Region "Helper Class"
Public Class Crypto

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Trims the text and appends one space, encodes it as ASCII, forces the key to 32 characters,
    ''' encrypts with a fixed IV and returns Base64; a 32-byte key is 256 bits, and the cipher's
    ''' default PKCS7 padding fills the last block.
    ''' </summary>
    Public Shared Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String

        Dim bytValue() As Byte
        Dim bytKey() As Byte
        Dim bytEncoded() As Byte
        ' The same 16 bytes appear in DecryptString128Bit; both must stay identical or decryption
        ' fails.
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objMemoryStream As New IO.MemoryStream
        Dim objCryptoStream As Security.Cryptography.CryptoStream
        Dim objRijndaelManaged As Security.Cryptography.RijndaelManaged

        'Add extra spaces to text specified to be be encrypted so that length is 
        'an exact multiple of 16.  This is then 'decryptable' using a trim function.
        vstrTextToBeEncrypted = vstrTextToBeEncrypted.Trim & " "
        bytValue = System.Text.Encoding.ASCII.GetBytes(vstrTextToBeEncrypted.ToCharArray())

        'Make sure the key is 32 characters in length by truncating or 
        'right-padding with 'X' characters as necessary.
        intLength = Len(vstrEncryptionKey)

        ' Example: key "abc" becomes "abc" followed by 29 'X'; a longer key keeps only its first
        ' 32 characters, so keys that differ only after that encrypt alike.
        If intLength >= 32 Then
            vstrEncryptionKey = Left(vstrEncryptionKey, 32)
        Else
            intLength = Len(vstrEncryptionKey)
            intRemaining = 32 - intLength
            vstrEncryptionKey = vstrEncryptionKey & StrDup(intRemaining, "X")
        End If
        bytKey = System.Text.Encoding.ASCII.GetBytes(vstrEncryptionKey.ToCharArray())

        'Now perform actual encryption
        objRijndaelManaged = New Security.Cryptography.RijndaelManaged
        Try
            objCryptoStream = New Security.Cryptography.CryptoStream(objMemoryStream, _
               objRijndaelManaged.CreateEncryptor(bytKey, bytIV), _
                Security.Cryptography.CryptoStreamMode.Write)

            objCryptoStream.Write(bytValue, 0, bytValue.Length)

            objCryptoStream.FlushFinalBlock()
            bytEncoded = objMemoryStream.ToArray
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch
            ' With bytEncoded Nothing, Convert.ToBase64String below throws ArgumentNullException,
            ' so the failure still reaches the caller.
            bytEncoded = Nothing
        End Try

        'Return encrypted text as base 64 data
        Return Convert.ToBase64String(bytEncoded)

    End Function

    Public Shared Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}

        Dim objRijndaelManaged As Security.Cryptography.RijndaelManaged = New Security.Cryptography.RijndaelManaged
        Dim objMemoryStream As IO.MemoryStream

        Dim objCryptoStream As Security.Cryptography.CryptoStream
        Dim bytDecryptionKey() As Byte

        Dim strReturnString As String = String.Empty
        Dim i As Integer = 0
        Dim j As Integer = 0


        ' This call is outside the Try, so text that is not valid Base64 throws FormatException to
        ' the caller.
        bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)

        'Make sure the key is 32 characters in length by truncating or 
        'right-padding with 'X' characters as necessary.
        Dim intLength As Integer = Len(vstrDecryptionKey)
        If intLength >= 32 Then
            vstrDecryptionKey = Left(vstrDecryptionKey, 32)
        Else
            intLength = Len(vstrDecryptionKey)
            Dim intRemaining As Integer = 32 - intLength
            vstrDecryptionKey = vstrDecryptionKey & StrDup(intRemaining, "X")
        End If
        bytDecryptionKey = System.Text.Encoding.ASCII.GetBytes(vstrDecryptionKey.ToCharArray())
        ' ReDim makes Length + 1 elements, more than the padded plaintext can fill, so unused
        ' bytes stay zero for the TrimEnd below.
        ReDim bytTemp(bytDataToBeDecrypted.Length)

        objMemoryStream = New IO.MemoryStream(bytDataToBeDecrypted)

        Try

            objCryptoStream = New Security.Cryptography.CryptoStream(objMemoryStream,
           objRijndaelManaged.CreateDecryptor(bytDecryptionKey, bytIV),
            Security.Cryptography.CryptoStreamMode.Read)

            ' Example: "abc" was encrypted as "abc ", so the buffer holds "abc " then zeros, which
            ' the final TrimEnd reduces to "abc".
            objCryptoStream.Read(bytTemp, 0, bytTemp.Length)

            objCryptoStream.FlushFinalBlock()
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch
            ' Error occurred during decryption.  Note that an error will occur if the Decryption key is incorrect.
        End Try

        'Remove unused null bytes and the space added by the encryption found at end of string before returning result.
        Return System.Text.Encoding.ASCII.GetString(bytTemp).TrimEnd(Chr(0), Chr(32))
    End Function

End Class
#End Region
