''' <summary>
''' Stand-in for the SMSB482 or SMSB242 module plugged into a USB serial port. It opens a
''' pseudo-terminal (the program opens its other end, PortName), plugs it into the WMI stand-in
''' with its model's USB ids, and answers there the commands Device_SMSB482 sends, from its own
''' state:
''' 16 the 35 status bytes (clock, inputs, relays, AN1 and AN2 with decimals and unit, credit,
''' length of the pending debug text; SIM, service, signal, alert and SMS are 0); 32 the pending
''' debug text, which is then gone; 33 the operator's name in 20 bytes; 20 the 32768-byte memory;
''' 21 stores the frame's 60 bytes at its address and answers 1, 0, 0; 17 sets the clock; 18
''' toggles a relay; 0x16 applies the memory (counted in Applied); 25 and 26 calibrate AN1 and
''' AN2 and answer 1, or 0 when the module cannot calibrate. Other bytes (23, 24) get no answer.
''' Dispose unplugs it: it leaves WMI and its pseudo-terminal closes.
''' </summary>
Public Class SmsModule
    Implements IDisposable

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &O400
    Private Const POLLIN As Short = 1

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public Fd As Integer
        Public Events As Short
        Public Revents As Short
    End Structure

    <DllImport("libc")> Private Shared Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function close(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function poll(ByRef fds As PollFd, nfds As ULong, timeout As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function read(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function write(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function

    Private ReadOnly master As Integer
    Private ReadOnly slave As Integer
    Private ReadOnly server As Thread
    Private closing As Boolean
    Private ReadOnly received(4095) As Byte
    Private receivedCount As Integer
    Private receivedIndex As Integer
    Private clockOffset As TimeSpan

    ''' <summary>
    ''' The pseudo-terminal the program opens, as WMI reports it in DeviceID.
    ''' </summary>
    Public ReadOnly Property PortName As String

    ''' <summary>
    ''' The 32768-byte memory: page writes change it, the memory read returns it.
    ''' </summary>
    Public ReadOnly Property Memory As Byte() = New Byte(32767) {}

    ''' <summary>
    ''' Inputs, bit 7 IN1 to bit 0 IN8.
    ''' </summary>
    Public Property Inputs As Byte

    ''' <summary>
    ''' Relays, bit 0 RE1 to bit 3 RE4.
    ''' </summary>
    Public Property Relays As Byte

    Public Property An1 As Short
    Public Property An1Decimals As Byte
    Public Property An1Unit As String = ""
    Public Property An2 As Short
    Public Property An2Decimals As Byte
    Public Property An2Unit As String = ""

    ''' <summary>
    ''' The SIM's credit in hundredths.
    ''' </summary>
    Public Property Credit As Short

    Public Property OperatorName As String = ""

    ''' <summary>
    ''' Debug text not yet fetched by command 32.
    ''' </summary>
    Public Property DebugText As String = ""

    ''' <summary>
    ''' False: commands 25 and 26 answer 0, the channel is not calibrated.
    ''' </summary>
    Public Property CanCalibrate As Boolean = True

    ''' <summary>
    ''' The channels asked to calibrate, 1 for AN1 and 2 for AN2, in order.
    ''' </summary>
    Public ReadOnly Property CalibrationsAsked As New List(Of Integer)

    ''' <summary>
    ''' How many times the memory was applied (0x16).
    ''' </summary>
    Public ReadOnly Property Applied As Integer

    ''' <summary>
    ''' The module's clock, which command 17 sets and the status reports. It runs on from the
    ''' machine's time.
    ''' </summary>
    Public Property Clock As DateTime
        Get
            Return DateTime.Now + clockOffset
        End Get
        Set(value As DateTime)
            clockOffset = value - DateTime.Now
        End Set
    End Property

    Public Sub New(model As SmsModel)
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New InvalidOperationException("No pseudo-terminal")
        End If
        PortName = Marshal.PtrToStringAnsi(ptsname(master))
        ' The module keeps the port's end open too, so the line stays up while the program
        ' closes and reopens the port.
        slave = open(PortName, O_RDWR Or O_NOCTTY)
        server = New Thread(AddressOf Serve)
        server.IsBackground = True
        server.Start()
        System.Management.PluggedPorts.Plug(PortName, "USB\VID_04D8&PID_" & CInt(model).ToString("X4") & "\" & IO.Path.GetFileName(PortName))
    End Sub

    Private Sub Serve()
        Do
            Dim command As Integer = NextByte()
            Select Case command
                Case -1
                    Exit Do
                Case 16
                    Send(Status())
                Case 32
                    Dim debug() As Byte = Text.Encoding.ASCII.GetBytes(DebugText)
                    DebugText = ""
                    Send(debug)
                Case 33
                    Dim name(19) As Byte
                    Dim ascii() As Byte = Text.Encoding.ASCII.GetBytes(OperatorName)
                    Array.Copy(ascii, name, Math.Min(ascii.Length, 20))
                    Send(name)
                Case 20
                    Send(Memory)
                Case 21
                    ' 60 data bytes, address high and low, then 4.
                    Dim frame() As Byte = NextBytes(63)
                    If frame Is Nothing Then Exit Do
                    Array.Copy(frame, 0, Memory, frame(60) * 256 + frame(61), 60)
                    Send(New Byte() {1, 0, 0})
                Case 17
                    ' Year-2000, month, day, weekday, hour, minute, second, then two more bytes.
                    Dim c() As Byte = NextBytes(9)
                    If c Is Nothing Then Exit Do
                    Clock = New DateTime(2000 + c(0), c(1), c(2), c(4), c(5), c(6))
                Case 18
                    ' The relay 1 to 4, then 0x23.
                    Dim r() As Byte = NextBytes(2)
                    If r Is Nothing Then Exit Do
                    If r(0) >= 1 AndAlso r(0) <= 4 Then Relays = Relays Xor CByte(1 << (r(0) - 1))
                Case &H16
                    _Applied += 1
                Case 25, 26
                    SyncLock CalibrationsAsked
                        CalibrationsAsked.Add(command - 24)
                    End SyncLock
                    Send(New Byte() {If(CanCalibrate, CByte(1), CByte(0))})
            End Select
        Loop
    End Sub

    Private Function Status() As Byte()
        Dim s(34) As Byte
        Dim t As DateTime = Clock
        s(0) = CByte(t.Year - 2000)
        s(1) = CByte(t.Month)
        s(2) = CByte(t.Day)
        s(3) = CByte(If(t.DayOfWeek = DayOfWeek.Sunday, 7, t.DayOfWeek))
        s(4) = CByte(t.Hour)
        s(5) = CByte(t.Minute)
        s(6) = CByte(t.Second)
        s(7) = Inputs
        s(8) = Relays
        s(14) = CByte((An1 >> 8) And &HFF)
        s(15) = CByte(An1 And &HFF)
        s(16) = CByte((An2 >> 8) And &HFF)
        s(17) = CByte(An2 And &HFF)
        s(18) = An1Decimals
        s(19) = An2Decimals
        Dim latin1 As Text.Encoding = Text.Encoding.GetEncoding("ISO-8859-1")
        Dim unit1() As Byte = latin1.GetBytes(An1Unit)
        Dim unit2() As Byte = latin1.GetBytes(An2Unit)
        Array.Copy(unit1, 0, s, 20, Math.Min(unit1.Length, 6))
        Array.Copy(unit2, 0, s, 26, Math.Min(unit2.Length, 6))
        s(32) = CByte((Credit >> 8) And &HFF)
        s(33) = CByte(Credit And &HFF)
        s(34) = CByte(Text.Encoding.ASCII.GetByteCount(DebugText))
        Return s
    End Function

    ''' <summary>
    ''' The next byte the program sent, or -1 once the module is closing.
    ''' </summary>
    Private Function NextByte() As Integer
        While receivedIndex = receivedCount
            If closing Then Return -1
            Dim fds As New PollFd With {.Fd = master, .Events = POLLIN}
            If poll(fds, 1, 100) > 0 Then
                receivedCount = Math.Max(0, read(master, received, New IntPtr(received.Length)).ToInt32())
                receivedIndex = 0
            End If
        End While
        receivedIndex += 1
        Return received(receivedIndex - 1)
    End Function

    Private Function NextBytes(count As Integer) As Byte()
        Dim bytes(count - 1) As Byte
        For i As Integer = 0 To count - 1
            Dim b As Integer = NextByte()
            If b < 0 Then Return Nothing
            bytes(i) = CByte(b)
        Next
        Return bytes
    End Function

    Private Sub Send(bytes() As Byte)
        Dim sent As Integer = 0
        While sent < bytes.Length
            Dim rest() As Byte = bytes.Skip(sent).ToArray()
            Dim n As Integer = write(master, rest, New IntPtr(rest.Length)).ToInt32()
            If n <= 0 Then Return
            sent += n
        End While
    End Sub

    ''' <summary>
    ''' Unplugs the module: it leaves WMI, stops answering and closes its pseudo-terminal.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If closing Then Return
        System.Management.PluggedPorts.Unplug(PortName)
        closing = True
        server.Join(2000)
        close(slave)
        close(master)
    End Sub

End Class

''' <summary>
''' The model of a stand-in module; its value is the model's USB product id (vendor 04D8).
''' </summary>
Public Enum SmsModel
    SMSB482 = &H57
    SMSB242 = &H6E
End Enum
