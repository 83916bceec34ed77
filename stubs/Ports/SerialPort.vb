' Stand-in for System.IO.Ports (the members CommManager calls), because Mono's SerialPort cannot
' open a pseudo-terminal ("Inappropriate ioctl for device") and there is no serial hardware here.
' It opens the port name as a file (a serial device, or the DMI simulator's socat link) and raises
' DataReceived from a reader thread. Line settings are kept but not applied: a pseudo-terminal has none.
Namespace Global.System.IO.Ports

    Public Enum Parity
        None
        Odd
        Even
        Mark
        Space
    End Enum

    Public Enum StopBits
        None
        One
        Two
        OnePointFive
    End Enum

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub SerialDataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

    Public Class SerialPort

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Property BaudRate As Integer = 9600
        Public Property DataBits As Integer = 8
        Public Property StopBits As StopBits = StopBits.One
        Public Property Parity As Parity = Parity.None
        Public Property PortName As String = "COM1"

        Private _open As Boolean
        Private _stream As Mono.Unix.UnixStream
        Private ReadOnly _received As New List(Of Byte)

        ''' <summary>
        ''' The serial devices present, and the DMI simulator's link (/tmp/visrate-dmi, or the path
        ''' in VISRATE_DMI_PORT) when it exists.
        ''' </summary>
        Public Shared Function GetPortNames() As String()
            Dim names As New List(Of String)
            For Each pattern As String In New String() {"ttyS*", "ttyUSB*"}
                names.AddRange(Global.System.IO.Directory.GetFiles("/dev", pattern))
            Next
            For Each link As String In New String() {"/tmp/visrate-dmi", Environment.GetEnvironmentVariable("VISRATE_DMI_PORT")}
                If link <> "" AndAlso Global.System.IO.File.Exists(link) AndAlso Not names.Contains(link) Then names.Add(link)
            Next
            Return names.ToArray()
        End Function

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _open
            End Get
        End Property

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock _received
                    Return _received.Count
                End SyncLock
            End Get
        End Property

        ''' <summary>
        ''' Writes go straight to the device, so nothing waits to be written.
        ''' </summary>
        Public ReadOnly Property BytesToWrite As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub Open()
            Dim fd As Integer = Mono.Unix.Native.Syscall.open(PortName, Mono.Unix.Native.OpenFlags.O_RDWR Or Mono.Unix.Native.OpenFlags.O_NOCTTY)
            Mono.Unix.UnixMarshal.ThrowExceptionForLastErrorIf(fd)
            _stream = New Mono.Unix.UnixStream(fd, True)
            _open = True
            Dim reader As New Global.System.Threading.Thread(AddressOf ReadLoop)
            reader.IsBackground = True
            reader.Start(_stream)
        End Sub

        ''' <summary>
        ''' The reader thread closes the device itself when it sees the port closed (within 100 ms),
        ''' so a reply in flight is never read by a closed port.
        ''' </summary>
        Public Sub Close()
            _open = False
        End Sub

        Private Sub ReadLoop(ByVal state As Object)
            Dim stream As Mono.Unix.UnixStream = DirectCast(state, Mono.Unix.UnixStream)
            Dim fds() As Mono.Unix.Native.Pollfd = {New Mono.Unix.Native.Pollfd()}
            fds(0).fd = stream.Handle
            fds(0).events = Mono.Unix.Native.PollEvents.POLLIN
            Dim buffer(255) As Byte
            While _open AndAlso _stream Is stream
                If Mono.Unix.Native.Syscall.poll(fds, 1UI, 100) > 0 AndAlso _open AndAlso _stream Is stream Then
                    Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                    SyncLock _received
                        _received.AddRange(buffer.Take(count))
                    End SyncLock
                    RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs())
                End If
            End While
            stream.Close()
        End Sub

        Public Function ReadExisting() As String
            SyncLock _received
                Dim text As String = Global.System.Text.Encoding.ASCII.GetString(_received.ToArray())
                _received.Clear()
                Return text
            End SyncLock
        End Function

        Public Function Read(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
            SyncLock _received
                count = Math.Min(count, _received.Count)
                _received.CopyTo(0, buffer, offset, count)
                _received.RemoveRange(0, count)
                Return count
            End SyncLock
        End Function

        Public Sub Write(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
            If Not _open Then Throw New InvalidOperationException("The port is closed.")
            _stream.Write(buffer, offset, count)
        End Sub

        Public Sub Write(ByVal text As String)
            Dim bytes As Byte() = Global.System.Text.Encoding.ASCII.GetBytes(text)
            Write(bytes, 0, bytes.Length)
        End Sub

        Public Sub WriteLine(ByVal text As String)
            Write(text & vbLf)
        End Sub

        Public Sub DiscardInBuffer()
            SyncLock _received
                _received.Clear()
            End SyncLock
        End Sub

        ''' <summary>
        ''' Writes are never buffered, so there is nothing to discard.
        ''' </summary>
        Public Sub DiscardOutBuffer()
        End Sub

    End Class

End Namespace
