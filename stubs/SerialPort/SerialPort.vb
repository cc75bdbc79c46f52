' Stand-in for System.IO.Ports.SerialPort, compiled into GSMModem off Windows only: Mono's own
' SerialPort never raises DataReceived and throws on ReceivedBytesThreshold. This one opens the tty
' device file (/dev/ttyUSB0 and so on) through libc, writes to it, and raises DataReceived from a
' reader thread. Settings that a device file can't take (baud, parity, DTR/RTS, ...) are kept only.
' Friend, so that SMSDeliverer's own calls (GetPortNames) stay with the framework's SerialPort.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Namespace Global.System.IO.Ports
    Friend Delegate Sub SerialDataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

    Friend Class SerialDataReceivedEventArgs
        Inherits EventArgs
    End Class

    Friend Class SerialPort
        <StructLayout(LayoutKind.Sequential)>
        Private Structure PollFd
            Public fd As Integer
            Public events As Short
            Public revents As Short
        End Structure
        Private Declare Function c_open Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer) As Integer
        Private Declare Function c_close Lib "libc" Alias "close" (ByVal fd As Integer) As Integer
        Private Declare Function c_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
        Private Declare Function c_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
        Private Declare Function c_poll Lib "libc" Alias "poll" (ByRef fds As PollFd, ByVal nfds As IntPtr, ByVal timeout As Integer) As Integer
        Private Const O_RDWR_NOCTTY As Integer = &H102

        Private _fd As Integer = -1
        Private _reader As Thread
        Private ReadOnly _received As New StringBuilder

        Public Property PortName As String = "/dev/ttyS0"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property DataBits As Integer = 8
        Public Property StopBits As StopBits = StopBits.One
        Public Property Handshake As Handshake = Handshake.None
        Public Property RtsEnable As Boolean
        Public Property DtrEnable As Boolean
        Public Property WriteTimeout As Integer = -1
        Public Property ReceivedBytesThreshold As Integer = 1
        Public Event DataReceived As SerialDataReceivedEventHandler

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _fd >= 0
            End Get
        End Property

        ''' <summary>The serial devices of this machine, symlinks included.</summary>
        Public Shared Function GetPortNames() As String()
            Dim names As New List(Of String)
            For Each pattern As String In {"ttyS*", "ttyUSB*", "ttyACM*"}
                names.AddRange(Directory.GetFiles("/dev", pattern))
            Next
            Return names.ToArray
        End Function

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim fd As Integer = c_open(PortName, O_RDWR_NOCTTY)
            If fd < 0 Then Throw New IOException("The port '" & PortName & "' does not exist or can not be opened.")
            _fd = fd
            _reader = New Thread(AddressOf ReadLoop)
            _reader.IsBackground = True
            _reader.Start()
        End Sub

        ''' <summary>Waits for bytes, keeps them for ReadExisting and raises DataReceived.</summary>
        Private Sub ReadLoop()
            Dim buf(4095) As Byte
            While IsOpen
                Dim p As New PollFd With {.fd = _fd, .events = 1}
                If c_poll(p, New IntPtr(1), 100) <= 0 Then Continue While
                Dim n As Integer = If(IsOpen AndAlso (p.revents And 1) <> 0, c_read(_fd, buf, New IntPtr(buf.Length)).ToInt32, 0)
                If n <= 0 Then
                    ' A hung-up line (its other end closed) polls ready at once; don't spin on it.
                    Thread.Sleep(100)
                    Continue While
                End If
                SyncLock _received
                    _received.Append(Encoding.ASCII.GetString(buf, 0, n))
                End SyncLock
                RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs)
            End While
        End Sub

        Public Function ReadExisting() As String
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock _received
                Dim s As String = _received.ToString
                _received.Length = 0
                Return s
            End SyncLock
        End Function

        Public Sub Write(ByVal text As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim b() As Byte = Encoding.ASCII.GetBytes(text)
            If c_write(_fd, b, New IntPtr(b.Length)).ToInt32 <> b.Length Then Throw New IOException("Writing to '" & PortName & "' failed.")
        End Sub

        Public Sub Close()
            If Not IsOpen Then Return
            Dim fd As Integer = _fd
            _fd = -1
            If _reader IsNot Nothing AndAlso _reader IsNot Thread.CurrentThread Then _reader.Join(1000)
            c_close(fd)
        End Sub

        Public Sub Dispose()
            Close()
        End Sub
    End Class
End Namespace
