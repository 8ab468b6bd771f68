' Stand-in for ZylSoft.Serial.SerialPort, the commercial serial-port component the program was
' built with. It holds only the members that the program calls and does real serial I/O on Linux
' through libc, because Mono's System.IO.Ports cannot open a pseudo-terminal.

Public Enum SerialBaudRate
    ' The values are the Linux termios speed constants.
    br115200 = &O10002
End Enum

Public Enum SerialDataWidth
    ' The values are the Linux termios CSIZE bits.
    dw8Bits = &H30
End Enum

Public Enum SerialParityBits
    ' The values are the Linux termios PARENB/PARODD bits.
    pbNone = 0
End Enum

Public Enum SerialStopBits
    ' The values are the Linux termios CSTOPB bit.
    sb1Bit = 0
End Enum

Public Enum SerialHardwareFlowControl
    hfcNone = 0
End Enum

Public Enum SerialSoftwareFlowControl
    sfcNone = 0
End Enum

''' <summary>
''' A port is a number: None, or the position + 1 of its device name in the list that
''' StringToSerialCommPort has seen.
''' </summary>
Public Enum SerialCommPort
    None = 0
End Enum

Public Class SerialPort
    Inherits Component

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &O400
    Private Const O_NONBLOCK As Integer = &O4000
    Private Const C_CFLAG_OFFSET As Integer = 8
    Private Const CSIZE As Integer = &H30
    Private Const CSTOPB As Integer = &H40
    Private Const CREAD As Integer = &H80
    Private Const PARENB As Integer = &H100
    Private Const PARODD As Integer = &H200
    Private Const HUPCL As Integer = &H400
    Private Const CLOCAL As Integer = &H800
    Private Const CRTSCTS As Integer = &H80000000
    Private Const TCIFLUSH As Integer = 0
    Private Const TCOFLUSH As Integer = 1
    Private Const POLLIN As Short = 1

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    <DllImport("libc", SetLastError:=True)> Private Shared Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function close(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Shared Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc")> Private Shared Function cfsetspeed(termios As Byte(), speed As UInteger) As Integer
    End Function
    <DllImport("libc")> Private Shared Function tcsetattr(fd As Integer, optionalActions As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Shared Function tcflush(fd As Integer, queueSelector As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function poll(ByRef fds As PollFd, nfds As UInteger, timeout As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function read(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function write(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function

    Private Shared ReadOnly gPortNames As New List(Of String)
    Private gFd As Integer = -1

    Public Shared Property UnlockKey As String

    Public Property AutoReceive As Boolean
    Public Property AutoReconnect As Boolean
    Public Property AutoReconnectCheckInterval As Integer
    Public Property BaudRate As SerialBaudRate = SerialBaudRate.br115200
    Public Property CloseWhenLineStatusIsZero As Boolean
    Public Property CustomBaudRate As UInteger
    Public Property CustomPortName As String
    Public Property DataWidth As SerialDataWidth = SerialDataWidth.dw8Bits
    Public Property Delay As Integer
    Public Property DiscardNulls As Boolean
    Public Property DsrSensitivity As Boolean
    Public Property EnableDtrOnOpen As Boolean
    Public Property EnableRtsOnOpen As Boolean
    Public Property EofChar As UInteger
    Public Property ErrorChar As UInteger
    Public Property EvtChar As UInteger
    Public Property HardwareFlowControl As SerialHardwareFlowControl
    Public Property IdleInterval As Integer
    Public Property InputBuffer As Integer
    Public Property Interval As Integer
    Public Property LogDateTime As Boolean
    Public Property LogFile As String
    Public Property LogInput As Boolean
    Public Property MaxLineLength As Integer
    Public Property MinCheckDisconnectedInterval As Integer
    Public Property NeedSynchronization As Boolean
    Public Property NewLine As String
    Public Property OutputBuffer As Integer
    Public Property PacketSize As UInteger
    Public Property ParityBits As SerialParityBits
    Public Property ParityCheck As Boolean
    Public Property Port As SerialCommPort
    Public Property Priority As ThreadPriority
    Public Property ReadIntervalTimeout As UInteger
    Public Property ReadTotalTimeoutConstant As UInteger
    Public Property ReadTotalTimeoutMultiplier As UInteger
    Public Property ReplaceParityErrors As Boolean
    Public Property SkipSetupFailed As Boolean
    Public Property SoftwareFlowControl As SerialSoftwareFlowControl
    Public Property StopBits As SerialStopBits
    Public Property TxContinueOnXoff As Boolean
    Public Property WriteTotalTimeoutConstant As Integer
    Public Property WriteTotalTimeoutMultiplier As Integer
    Public Property XoffChar As UInteger
    Public Property XoffLim As UShort
    Public Property XonChar As UInteger
    Public Property XonLim As UShort

    Public Sub New(container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' The USB serial devices present now (where a USB unit appears), or Nothing when there are
    ''' none. The fixed serial ports and the consoles are left out.
    ''' </summary>
    Public Shared Function GetExistingCommPortNames() As String()
        Dim names As New List(Of String)
        names.AddRange(Directory.GetFiles("/dev", "ttyACM*"))
        names.AddRange(Directory.GetFiles("/dev", "ttyUSB*"))
        If names.Count = 0 Then
            Return Nothing
        End If
        names.Sort()
        Return names.ToArray()
    End Function

    Public Shared Function StringToSerialCommPort(name As String) As SerialCommPort
        SyncLock gPortNames
            If Not gPortNames.Contains(name) Then
                gPortNames.Add(name)
            End If
            Return CType(gPortNames.IndexOf(name) + 1, SerialCommPort)
        End SyncLock
    End Function

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return gFd >= 0
        End Get
    End Property

    ''' <summary>
    ''' Opens Port raw at the set speed and framing, with no modem-control lines. A port that is
    ''' already open stays open.
    ''' </summary>
    Public Sub Open()
        If IsConnected Then
            Return
        End If
        Dim path As String
        SyncLock gPortNames
            If Port = SerialCommPort.None OrElse Port > gPortNames.Count Then
                Throw New IOException("No serial port is set")
            End If
            path = gPortNames(Port - 1)
        End SyncLock

        Dim fd As Integer = open(path, O_RDWR Or O_NOCTTY Or O_NONBLOCK)
        If fd < 0 Then
            Throw New IOException("Cannot open " & path & " (errno " & Marshal.GetLastWin32Error() & ")")
        End If
        Dim termios(255) As Byte
        If tcgetattr(fd, termios) <> 0 Then
            close(fd)
            Throw New IOException(path & " is not a serial port")
        End If
        cfmakeraw(termios)
        Dim cflag As Integer = BitConverter.ToInt32(termios, C_CFLAG_OFFSET)
        cflag = cflag And Not (CSIZE Or CSTOPB Or PARENB Or PARODD Or HUPCL Or CRTSCTS)
        cflag = cflag Or DataWidth Or ParityBits Or StopBits Or CREAD Or CLOCAL
        BitConverter.GetBytes(cflag).CopyTo(termios, C_CFLAG_OFFSET)
        cfsetspeed(termios, CUInt(BaudRate))
        If tcsetattr(fd, 0, termios) <> 0 Then
            close(fd)
            Throw New IOException("Cannot set up " & path)
        End If
        gFd = fd
    End Sub

    Public Sub Close()
        If IsConnected Then
            close(gFd)
            gFd = -1
        End If
    End Sub

    Public Sub ClearInputBuffer()
        tcflush(gFd, TCIFLUSH)
    End Sub

    Public Sub ClearOutputBuffer()
        tcflush(gFd, TCOFLUSH)
    End Sub

    Public Function SendByteArray(bytes As Byte()) As Integer
        Return SendByteArray(bytes, bytes.Length)
    End Function

    Public Function SendByteArray(bytes As Byte(), count As Integer) As Integer
        If Not IsConnected Then
            Throw New IOException("The port is not open")
        End If
        Return CInt(write(gFd, bytes, New IntPtr(count)))
    End Function

    ''' <summary>
    ''' What arrives within timeoutMs, up to count bytes; an empty array when nothing came.
    ''' </summary>
    Public Function ReadBytes(count As Integer, timeoutMs As Integer) As Byte()
        If Not IsConnected Then
            Throw New IOException("The port is not open")
        End If
        Dim received As New List(Of Byte)
        Dim deadline As DateTime = DateTime.Now.AddMilliseconds(timeoutMs)
        Do While received.Count < count
            Dim waitMs As Integer = CInt(Math.Max(0, (deadline - DateTime.Now).TotalMilliseconds))
            If Not WaitForInput(waitMs) Then
                Exit Do
            End If
            Dim chunk(count - received.Count - 1) As Byte
            Dim n As Integer = CInt(read(gFd, chunk, New IntPtr(chunk.Length)))
            If n <= 0 Then
                Exit Do
            End If
            received.AddRange(chunk.Take(n))
        Loop
        Return received.ToArray()
    End Function

    ''' <summary>
    ''' What has arrived so far, without waiting.
    ''' </summary>
    Public Function ReadBuffer() As Byte()
        Return ReadBytes(4096, 0)
    End Function

    Private Function WaitForInput(timeoutMs As Integer) As Boolean
        Dim fds As New PollFd With {.fd = gFd, .events = POLLIN}
        Return poll(fds, 1, timeoutMs) > 0 AndAlso (fds.revents And POLLIN) <> 0
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        Close()
        MyBase.Dispose(disposing)
    End Sub

End Class
