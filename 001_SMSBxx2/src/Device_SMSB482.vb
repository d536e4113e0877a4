' Drives a USB serial device from a background thread that finds its port through WMI, opens it at
' 9600 baud and then polls it in a loop. Callers start the loop with Start, then request work by
' setting flags: clock update, full EEPROM read or write, relay toggle, and channel calibrations.
' Each LoopTask pass performs the pending requests in a fixed order under PortLock and reports
' back through events. A failed step drops the port and raises Disconnected, and the search loop
' then looks for the device again. The nested classes carry WMI port data, event arguments and a
' decoded status reply.
Imports System.IO.Ports
Imports System.Threading
Imports System.Management
Imports System.IO
Imports System.Text

Public Class Device_SMSB482
    Implements IDisposable

    Public Event Connected(sender As Object, e As EventArgs)
    Public Event Disconnected(sender As Object, e As EventArgs)
    Public Event ProgressChanged(sender As Object, e As ProgressEventargs)
    Public Event StatusChanged(sender As Object, e As EventArgs)
    Public Event ReadDataComplete(sender As Object, e As ReadDataEventargs)
    Public Event DebugReceived(sender As Object, e As DebugEventargs)
    Private SearchThread As Thread
    ''' <summary>
    ''' Set by Close; SearchDevice checks it once per iteration and leaves its loop when it is True.
    ''' </summary>
    Private CloseApp As Boolean = False
    Dim SerialPort As SerialPort
    Private PortName As String = ""
    ''' <summary>
    ''' Request flags set by the public methods and cleared by LoopTask; whether each is cleared
    ''' before or after its attempt decides whether a failure is retried.
    ''' </summary>
    Private UpdateRTC As Boolean
    Private ReadEpromFlag As Boolean
    Private writeEpromFlag As Boolean
    Private writeRelayFlag As Boolean
    Private Relay_ID As Byte
    Private int_showdata As Boolean
    ''' <summary>
    ''' Fires every 500 ms from construction on; its handler only sets int_showdata, so the status
    ''' reply is requested at most once per tick and at most once per pass.
    ''' </summary>
    Private WithEvents time_showdata As New Timers.Timer
    ''' <summary>
    ''' Last 36-byte status reply from ReadSystemStatus, or Nothing after a failed read;
    ''' SystemStatus decodes it on every get.
    ''' </summary>
    Private systat() As Byte
    Private rdeeprom() As Byte
    Private statustimer As Integer
    Private stimer As New System.Diagnostics.Stopwatch
    Private calch1flag As Boolean
    Private calch2flag As Boolean
    ''' <summary>
    ''' Held for each whole LoopTask pass and by WriteP1_usb and WriteP2_usb, so those direct writes
    ''' never interleave with a pass in progress.
    ''' </summary>
    Private ReadOnly PortLock As New Object
    ''' <summary>
    ''' Image sent by WriteFullEeprom; FactoryReset replaces it with the factory resource.
    ''' </summary>
    Public Property WriteBuffer As eeprom
    ''' <summary>
    ''' Replaced only after a complete EEPROM read, and then passed to ReadDataComplete.
    ''' </summary>
    Public Property ReadBuffer As eeprom

    ''' <summary>
    ''' Operator name read from the device; ResetSerialPort clears it, so it is read again after
    ''' each reconnection.
    ''' </summary>
    Private myoperator As String = ""
    Private oper_flag As Boolean
    Private operator_timer As Integer

    ''' <summary>
    ''' Only starts the status timer; no device is looked for until Start creates the search thread.
    ''' </summary>
    Public Sub New()
        time_showdata.Interval = 500
        time_showdata.Start()
        rescan()
    End Sub

    ''' <summary>
    ''' Returns True and fills w32port and Model when a port with vendor 04D8 and one of two product
    ''' ids is present. The first loop copies each port's properties into the same object and stops
    ''' at the first whose PNP id contains 04D8, so with no match y holds the last port listed. The
    ''' product id picks the model, with 006E giving SMSB242 and 0057 giving SMSB482, and IsBusy
    ''' comes from a second query on the configuration class matched by device id.
    ''' </summary>
    Public Function SearchUsbSerialPort(ByRef w32port As Win32_SerialPort, ByRef Model As Models) As Boolean
        Dim y As New Win32_SerialPort
        Try
            Dim searcher As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_SerialPort")
            For Each co As ManagementObject In searcher.Get()
                y.Availability = CUShort(co("Availability"))
                y.Binary = CBool(co("Binary"))
                y.Caption = CStr(co("Caption"))
                y.ConfigManagerErrorCode = CUInt(co("ConfigManagerErrorCode"))
                y.ConfigManagerUserConfig = CBool(co("ConfigManagerUserConfig"))
                y.CreationClassName = CStr(co("CreationClassName"))
                y.Description = CStr(co("Description"))
                y.DeviceID = CStr(co("DeviceID"))
                y.Name = CStr(co("Name"))
                y.PNPDeviceID = CStr(co("PNPDeviceID"))
                y.Status = CStr(co("Status"))
                y.StatusInfo = CUShort(co("StatusInfo"))
                If y.PNPDeviceID.Contains("04D8") Then
                    Exit For
                End If
            Next
            If y.PNPDeviceID.Contains("04D8") AndAlso y.PNPDeviceID.Contains("006E") Then
                'OK, porta usb, vendor id 04D8, product id 006E , micro sms b242
                ' Backslashes and quotes in the device id are escaped for the WQL string literal.
                Dim sql As String = "SELECT * FROM Win32_SerialPortConfiguration WHERE Caption = '" & Replace(Replace(y.DeviceID, "\", "\\"), "'", "\'") & "'"
                searcher = New ManagementObjectSearcher("root\CIMV2", sql)
                For Each co As ManagementObject In searcher.Get()
                    y.IsBusy = CBool(co("IsBusy"))
                Next
                w32port = y
                Model = Models.SMSB242
                PortName = y.Caption
                Return True
            End If
            If y.PNPDeviceID.Contains("04D8") AndAlso y.PNPDeviceID.Contains("0057") Then
                'OK, porta usb, vendor id 04D8, product id 0057, micro sms b482
                Dim mymodel As Models = Models.SMSB482
                Dim sql As String = "SELECT * FROM Win32_SerialPortConfiguration WHERE Caption = '" & Replace(Replace(y.DeviceID, "\", "\\"), "'", "\'") & "'"
                searcher = New ManagementObjectSearcher("root\CIMV2", sql)
                For Each co As ManagementObject In searcher.Get()
                    y.IsBusy = CBool(co("IsBusy"))
                Next
                w32port = y
                Model = Models.SMSB482
                PortName = y.Caption
                Return True
            End If
            ' A port that is listed but doesn't carry both ids leaves PortName empty.
            PortName = ""
            Return False
        Catch ex As ManagementException
        End Try
        ' Reached only when WMI throws a ManagementException; other exceptions pass to the caller,
        ' where SearchDevice catches them.
        PortName = ""
        Return False
    End Function

    Private Sub time_showdata_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles time_showdata.Elapsed
        int_showdata = True
    End Sub

    ''' <summary>
    ''' Tears the connection down; SearchDevice sees SerialPort as Nothing on its next iteration and
    ''' starts searching again. Errors while closing are swallowed.
    ''' </summary>
    Private Sub ResetSerialPort()
        Try
            If SerialPort IsNot Nothing Then SerialPort.Close()
            If SerialPort IsNot Nothing Then SerialPort.Dispose()
            SerialPort = Nothing
            Raise(DisconnectedEvent, Me, New EventArgs())
            myoperator = ""
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' NONE until a device is found; it keeps the last found model after a disconnect.
    ''' </summary>
    Public Property DeviceModel As Models = Models.NONE

    ''' <summary>
    ''' Body of SearchThread. With no port it waits 3 s, raises Disconnected and tries to open a
    ''' matching port, so Disconnected repeats about every 3 s while nothing is connected. With a
    ''' port it runs one LoopTask pass every 250 ms plus the pass's own time; a False result or any
    ''' exception drops the port.
    ''' </summary>
    Private Sub SearchDevice()
        Dim model As Models
        Dim w32Port As Win32_SerialPort = Nothing
        While Not CloseApp
            Try
                If SerialPort Is Nothing Then
                    Thread.Sleep(3000)
                    Raise(DisconnectedEvent, Me, New EventArgs())
                    If SearchUsbSerialPort(w32Port, model) Then
                        DeviceModel = model
                        ScriviInLog("Find port: " & w32Port.DeviceID)

                        ' Allocate a new SerialPort object.
                        SerialPort = New SerialPort(w32Port.DeviceID, 9600)
                        ' Define the Handshake for this port.
                        SerialPort.Handshake = Handshake.None
                        SerialPort.RtsEnable = True
                        SerialPort.DtrEnable = True

                        'Do the rest of the task if it is not busy
                        If w32Port.IsBusy = False Then
                            Try
                                Thread.Sleep(1000)
                                SerialPort.Open()
                                ' Reads and writes give up after 5 s, so a silent device surfaces
                                ' as a timeout in the protocol methods, which then drop the port.
                                SerialPort.ReadTimeout = 5000
                                SerialPort.WriteTimeout = 5000
                                SerialPort.DiscardInBuffer()
                                SerialPort.DiscardOutBuffer()
                                Raise(ConnectedEvent, Me, New EventArgs())
                                ScriviInLog("SerialPort.Open()")

                                ' The sweep from 0 to 100 and back to 0 is raised in one burst
                                ' with no waits between steps.
                                For i As Integer = 0 To 100
                                    Raise(ProgressChangedEvent, Me, New ProgressEventargs(i))
                                Next
                                Raise(ProgressChangedEvent, Me, New ProgressEventargs(0))
                            Catch ex As Exception
                                Raise(ProgressChangedEvent, Me, New ProgressEventargs(0))
                                ' If opening fails, the device is removed and rescanned.
                                ' SerialPort still holds the unopened object, so the next
                                ' iteration runs LoopTask, which finds the port closed and returns
                                ' False, resetting it.
                                DevConProc1()
                            End Try
                        Else
                            ResetSerialPort()
                        End If
                    End If
                Else
                    Thread.Sleep(250)
                    ' The lock spans the whole pass, so WriteP1_usb and WriteP2_usb wait for it to
                    ' end.
                    SyncLock PortLock
                        If Not LoopTask() Then
                            ResetSerialPort()
                        End If
                    End SyncLock
                End If
            Catch ex As Exception
                ResetSerialPort()
            End Try
        End While
    End Sub

    Private Sub rescan()
    End Sub

    ''' <summary>
    ''' Runs the devcon tool kept beside the application, choosing the 64 or 32-bit build from the
    ''' OS bitness. It removes the port devices matching vendor 04D8 and product 0057, then runs a
    ''' rescan. Each run is followed by up to 3 s of waiting for exit and a further 3 s sleep.
    ''' </summary>
    Private Sub DevConProc1()
        Dim proc As New Process()
        Dim sout As StreamReader
        Dim line As String
        With proc
            .StartInfo.UseShellExecute = False
            .StartInfo.RedirectStandardOutput = True
            .StartInfo.RedirectStandardInput = True
        End With

        Try
            If Environment.Is64BitOperatingSystem Then
                proc.StartInfo.FileName = My.Application.Info.DirectoryPath & "\devcon64.exe"
            Else
                proc.StartInfo.FileName = My.Application.Info.DirectoryPath & "\devcon32.exe"
            End If

            proc.StartInfo.Arguments = "remove =ports *VID_04D8&PID_0057*"
            proc.StartInfo.CreateNoWindow = True
            proc.Start()
            proc.WaitForExit(3000)
            Thread.Sleep(3000)
            proc.StartInfo.Arguments = "rescan =ports *VID_04D8&PID_0057*"
            ' Only this later assignment takes effect, so the rescan runs with no device filter.
            proc.StartInfo.Arguments = "rescan"
            proc.StartInfo.CreateNoWindow = True
            proc.Start()
            proc.WaitForExit(3000)
            Thread.Sleep(3000)
            sout = proc.StandardOutput
            line = ""
            ' Output is read line by line until the process exits, and only the last line read is
            ' logged; if the process ended during the waits, nothing is read and an empty line is
            ' logged.
            While Not proc.HasExited
                line = sout.ReadLine()
                Select Case True
                    Case line.Contains("device(s) restarted")
                    Case line.Contains("no matching devices found")
                End Select
            End While
            ScriviInLog(line)
        Catch ex As Exception
            ' Errors show a message box on the search thread, which waits until it is closed.
            MsgBox(ex.Message)
        End Try
        proc.Dispose()
    End Sub

    ''' <summary>
    ''' One pass over the pending requests. Each step checks the port again because an earlier step
    ''' can close it or set it to Nothing (failed reads, WriteApply), and then returns False so the
    ''' caller resets. Read, write and relay flags are cleared before their attempt, so a failure is
    ''' not retried. The clock and calibration flags are cleared only on success, so they repeat
    ''' every pass until they succeed.
    ''' </summary>
    Private Function LoopTask() As Boolean
        If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
            If int_showdata Then
                int_showdata = False
                ' A failed read clears systat, so SystemStatus then reports all-zero values.
                If Not ReadSystemStatus(systat) Then
                    systat = Nothing
                Else
                    Raise(StatusChangedEvent, Me, New EventArgs())
                End If
            End If

        Else
            Return False
        End If

        If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
            If UpdateRTC Then
                If Writesystemclock() Then
                    UpdateRTC = False
                End If
            End If
        Else
            Return False
        End If


        If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
            If ReadEpromFlag Then
                ReadEpromFlag = False
                If ReadFullEeprom() Then
                    Raise(ReadDataCompleteEvent, Me, New ReadDataEventargs(ReadBuffer))
                End If
            End If
        Else
            Return False
        End If


        If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
            If writeEpromFlag Then
                writeEpromFlag = False
                ' After a full write, wait 500 ms and send the apply command, which always ends
                ' the connection.
                If WriteFullEeprom(True) Then
                    Thread.Sleep(500)
                    WriteApply()
                End If
            End If
        Else
            Return False
        End If

        If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
            If writeRelayFlag Then
                writeRelayFlag = False
                WriteRelayToggle(Relay_ID)
            End If
        Else
            Return False
        End If

        If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
            If calch1flag Then
                If CalibrationCH1() Then
                    calch1flag = False
                End If
            End If
        Else
            Return False
        End If

        If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
            If calch2flag Then
                If CalibrationCH2() Then
                    calch2flag = False
                End If
            End If
        Else
            Return False
        End If

        ' The operator check comes every 101 passes; with the 250 ms sleep per pass that is
        ' roughly every 25 s or more.
        operator_timer += 1
        If operator_timer > 100 Then
            'get the operator!
            operator_timer = 0
            If SerialPort IsNot Nothing AndAlso SerialPort.IsOpen Then
                Dim hasOperatorName = False
                ' Only a name with at least one letter or digit counts; the NUL padding of the
                ' reply does not, so an empty reply is asked for again at the next check.
                For Each chars In myoperator
                    If Char.IsLetterOrDigit(chars) Then
                        hasOperatorName = True
                        Exit For
                    End If
                Next
                If Not hasOperatorName Then
                    Dim cops As String = ""
                    If ReadOperator(cops) Then
                        myoperator = cops
                    End If
                End If

            Else
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Log lines share the DebugReceived event with the device's own debug text.
    ''' </summary>
    Private Sub ScriviInLog(txt As String)
        Raise(DebugReceivedEvent, Me, New DebugEventargs(txt))
    End Sub

    ''' <summary>
    ''' Sends the single byte 16 and reads 35 reply bytes into a 36-byte array, so index 35 stays
    ''' zero. Byte 34 gives the length of pending debug text, which is fetched at once and raised as
    ''' DebugReceived. Any error, including a 5 s read timeout, closes the port and sets it to
    ''' Nothing, which makes LoopTask return False at its next check.
    ''' </summary>
    Private Function ReadSystemStatus(ByRef value() As Byte) As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 16
            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(frame, 0, 1)

            Dim reply(35) As Byte
            Dim i As Integer
            For i = 0 To 34
                reply(i) = CByte(SerialPort.ReadByte)
            Next
            value = reply
            If reply(34) > 0 Then
                Dim DebugText As String = ReadDebugString(reply(34))
                Raise(DebugReceivedEvent, Me, New DebugEventargs(DebugText))
            End If
            Return True
        Catch ex As Exception
            SerialPort.Close()
            SerialPort.Dispose()
            SerialPort = Nothing
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Sends the byte 33 and reads 20 bytes, but the string is built from all 36 buffer bytes, so
    ''' its last 16 characters are NULs. A failure drops the port as ReadSystemStatus does.
    ''' </summary>
    Private Function ReadOperator(ByRef cops As String) As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 33
            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(frame, 0, 1)

            Dim reply(35) As Byte
            Dim i As Integer
            For i = 0 To 19
                reply(i) = CByte(SerialPort.ReadByte)
            Next
            cops = System.Text.Encoding.ASCII.GetString(reply)
            Return True
        Catch ex As Exception
            SerialPort.Close()
            SerialPort.Dispose()
            SerialPort = Nothing
        End Try
        Return False
    End Function

    ''' <summary>
    ''' length must not exceed 36, the size of the receive buffer; a larger value ends in the catch
    ''' and drops the port.
    ''' </summary>
    Private Function ReadDebugString(length As Integer) As String
        Try
            Dim frame(63) As Byte
            frame(0) = 32
            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(frame, 0, 1)

            Dim reply(35) As Byte
            Dim i As Integer
            ' For a length of 12, bytes 0 to 11 are read and the rest of the buffer stays zero
            ' before conversion to text.
            For i = 0 To length - 1 'dim = 35 byte per ora non saprei lo ricaviamo da qua
                reply(i) = CByte(SerialPort.ReadByte)
            Next
            Return myControls.ByteConversion.BytesToAscii(reply)
        Catch ex As Exception
            SerialPort.Close()
            SerialPort.Dispose()
            SerialPort = Nothing
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Command 20 returns 32768 bytes, which are split into 512 pages of 64. A failure drops the
    ''' port, as the other reads do, so the search loop connects again.
    ''' </summary>
    Private Function ReadFullEeprom() As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 20
            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(frame, 0, 1)

            Dim reply(32767) As Byte
            Dim i As Integer
            For i = 0 To 32767
                reply(i) = CByte(SerialPort.ReadByte)
            Next

            ' A timeout during the read above ends in the catch, so the previous ReadBuffer stays
            ' in place.
            ReadBuffer = New eeprom
            Dim idxN As Integer = 0
            ' Page n comes from bytes n*64 to n*64+63; for example, page 3 holds bytes 192 to 255.
            For idxi = 0 To 32767 Step 64
                ReadBuffer(idxN) = myControls.ByteConversion.SubBytes(reply, idxi, 64)
                idxN += 1
                ' Progress is reported per page against a maximum of 32767, so the last report is
                ' 32704.
                Raise(ProgressChangedEvent, Me, New ProgressEventargs(idxi, 32767, 0))
            Next

            Return True
        Catch ex As Exception
            ResetSerialPort()
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Sends pages 1 to 360 of WriteBuffer, page i to address i*64, so page 5 goes to 320 and page
    ''' 0 is not among them.
    ''' </summary>
    Private Function WriteFullEeprom(Optional full As Boolean = False) As Boolean
        For i = 1 To 6 * 60
            ' count is set before the label, so GoTo Reset retries the same page without clearing
            ' it; a third failure on one page stops the whole write with False.
            Dim count As Integer = 0
Reset:
            If WriteEeprom(i * 64, WriteBuffer(i)) Then
                'scrivo il buono
            Else
                count += 1
                If count = 3 Then
                    Return False
                End If
                GoTo Reset
            End If
            ' Progress counts pages against a maximum of 360.
            Raise(ProgressChangedEvent, Me, New ProgressEventargs(i, 360, 0))
        Next
        Return True
    End Function

    ''' <summary>
    ''' Builds a 64-byte frame: 21, the first 60 data bytes, the address high and low bytes, then 4.
    ''' A page shorter than 60 bytes is refused without sending, and bytes past the 60th are not
    ''' sent. Success needs a first reply byte of 1; any other value returns False and keeps the
    ''' port, while an exception drops it.
    ''' </summary>
    Private Function WriteEeprom(address As UInt16, data As Byte()) As Boolean
        If data IsNot Nothing AndAlso data.Length < 60 Then Return False
        If SerialPort Is Nothing Then Return False
        If Not SerialPort.IsOpen Then Return False
        Try
            Dim frame(63) As Byte
            frame(0) = 21
            Dim i As Integer
            For i = 0 To 59
                frame(i + 1) = data(i)
            Next
            frame(61) = myControls.ByteConversion.HighByte(address)
            frame(62) = myControls.ByteConversion.LowByte(address)
            frame(63) = 4
            SerialPort.Write(frame, 0, 64)

            Dim reply(3) As Byte
            ' Read can return as soon as one byte is available, so only reply(0) is relied on.
            SerialPort.Read(reply, 0, 3)
            If reply(0) = 1 Then
                Return True
            End If
        Catch ex As Exception
            ResetSerialPort()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Frame: 17, year minus 2000, month, day, weekday, hour, minute, second, padded with zeros to
    ''' 10 bytes. No reply is read, so True only means the bytes were written. Errors keep the port
    ''' open, so UpdateRTC stays set and the write is repeated on the next pass.
    ''' </summary>
    Private Function Writesystemclock() As Boolean
        Try
            Dim frame(63) As Byte
            Dim tmpnow As DateTime = Now
            frame(0) = 17
            frame(1) = tmpnow.Year - 2000
            frame(2) = tmpnow.Month
            frame(3) = tmpnow.Day
            ' DayOfWeek counts Sunday as 0; the device gets 1 for Monday through 7 for Sunday.
            If tmpnow.DayOfWeek = 0 Then
                frame(4) = 7
            Else
                frame(4) = tmpnow.DayOfWeek
            End If
            frame(5) = tmpnow.Hour
            frame(6) = tmpnow.Minute
            frame(7) = tmpnow.Second
            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(frame, 0, 10)
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Reopens the port, sends the single byte &amp;H16, then drops the connection even on success,
    ''' so the search loop finds and reconnects the device afterwards.
    ''' </summary>
    Private Function WriteApply() As Boolean
        Try
            Dim my_action As Byte = &H16
            SerialPort.Close()
            Thread.Sleep(500)
            SerialPort.Open()
            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(Chr(my_action))
            SerialPort.Close()
            ResetSerialPort()
            Return True
        Catch ex As Exception
            ResetSerialPort()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Unlike the flag-driven requests, this writes on the caller's thread, not from LoopTask; it
    ''' waits for a LoopTask pass under way to end.
    ''' </summary>
    Public Function WriteP1_usb() As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 23
            ' With no port, the exception is swallowed and False is returned.
            SyncLock PortLock
                SerialPort.Write(frame, 0, 1)
            End SyncLock
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Works as WriteP1_usb does, sending 24 under the same lock.
    ''' </summary>
    Public Function WriteP2_usb() As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 24
            SyncLock PortLock
                SerialPort.Write(frame, 0, 1)
            End SyncLock
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Sends three bytes: 18, the relay id and &amp;H23. No reply is read, and errors leave the
    ''' port open.
    ''' </summary>
    Private Function WriteRelayToggle(id As Byte) As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 18
            frame(1) = id
            frame(2) = &H23
            SerialPort.Write(frame, 0, 3)
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function


    ''' <summary>
    ''' Sets CloseApp so SearchDevice leaves its loop, aborts the search thread, then flushes and
    ''' releases the port. An exception anywhere returns False and skips the remaining steps.
    ''' </summary>
    Public Function Close() As Boolean
        Try
            CloseApp = True
            If SearchThread IsNot Nothing Then SearchThread.Abort()
            If SerialPort IsNot Nothing Then
                SerialPort.DiscardInBuffer()
                SerialPort.DiscardOutBuffer()
                SerialPort.Close()
                SerialPort.Dispose()
                SerialPort = Nothing
            End If
            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' The thread is a foreground thread, so it keeps the process alive until Close ends it.
    ''' </summary>
    Public Sub Start()
        SearchThread = New Thread(AddressOf SearchDevice)
        SearchThread.Name = "SearchThread"
        SearchThread.Start()
    End Sub

    ''' <summary>
    ''' Request flags are plain fields read by the search thread, so each request is acted on at the
    ''' next pass, within about 250 ms plus the current pass.
    ''' </summary>
    Public Sub UpdateSystemClock()
        UpdateRTC = True
    End Sub

    Public Sub ReadEepromFull()
        ReadEpromFlag = True
    End Sub

    Public Sub WriteEepromFull()
        writeEpromFlag = True
    End Sub

    ''' <summary>
    ''' Loads the factory image from the resources into WriteBuffer and queues a full write, which
    ''' ends with the apply command and a reconnection.
    ''' </summary>
    Public Sub FactoryReset()
        Dim image As New eeprom
        image.bytes = My.Resources.FactoryFile
        WriteBuffer = image
        writeEpromFlag = True
    End Sub

    ''' <summary>
    ''' Only ids 1 to 4 change Relay_ID; any other id still sets the flag, so the previously chosen
    ''' id is sent again, or 0 if none was chosen.
    ''' </summary>
    Public Sub ToggleRelay(id As Byte)
        Select Case id
            Case &H1
                Relay_ID = &H1
            Case &H2
                Relay_ID = &H2
            Case &H3
                Relay_ID = &H3
            Case &H4
                Relay_ID = &H4
        End Select
        writeRelayFlag = True
    End Sub

    ''' <summary>
    ''' Builds a new decoded object on each get. Without a status reply it decodes 64 zero bytes, so
    ''' every field is zero and DateTime keeps its default because month 0 is invalid.
    ''' </summary>
    Public ReadOnly Property SystemStatus() As SystemStatusClass
        Get
            If systat IsNot Nothing Then
                Return New SystemStatusClass(systat)
            Else
                Dim value(63) As Byte
                Return New SystemStatusClass(value)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reopens the port, sends 25 and waits up to 5 s for one byte. Any reply returns True and
    ''' clears the request; a nonzero reply shows a message box, which holds the search thread and
    ''' the lock until it is closed. A timeout returns False, so calibration is asked for again on
    ''' every pass.
    ''' </summary>
    Private Function CalibrationCH1() As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 25

            SerialPort.Close()
            SerialPort.Open()

            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(frame, 0, 1)
            Dim reply As Integer = SerialPort.ReadByte
            If reply <> 0 Then
                MsgBox("AN1 is calibrated!", MsgBoxStyle.Information, "Calibrate AN1")
            End If

            Return True
        Catch ex As Exception

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Same sequence as CalibrationCH1, with the byte 26 and channel AN2.
    ''' </summary>
    Private Function CalibrationCH2() As Boolean
        Try
            Dim frame(63) As Byte
            frame(0) = 26

            SerialPort.Close()
            SerialPort.Open()

            SerialPort.DiscardInBuffer()
            SerialPort.DiscardOutBuffer()
            SerialPort.Write(frame, 0, 1)
            Dim reply As Integer = SerialPort.ReadByte
            If reply <> 0 Then
                MsgBox("AN2 is calibrated!", MsgBoxStyle.Information, "Calibrate AN2")
            End If

            Return True
        Catch ex As Exception


        End Try
        Return False
    End Function

    ''' <summary>
    ''' Queues calibration for the next LoopTask pass; the flag stays set until a reply arrives.
    ''' </summary>
    Public Sub calibratech1()
        calch1flag = True
    End Sub
    Public Sub calibratech2()
        calch2flag = True
    End Sub

    ''' <summary>
    ''' Empty before the first read and after a disconnect; it may end in NUL characters from the
    ''' reply.
    ''' </summary>
    Public Function get_operator() As String
        Return myoperator
    End Function


#Region " Dispose Method "
    ''' <summary>
    ''' Whether this object has been disposed or not.
    ''' </summary>
    Private disposedValue As Boolean

    ''' <summary>
    ''' Dispose method. It calls the overloaded Dispose(boolean) method.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Overloaded dispose method. Override this in a derived class when 
    ''' inheriting from this class.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Close ends the search thread and drops the port, and the status timer is released.
        If Not disposedValue Then
            ' Close has already set SerialPort to Nothing unless it threw first, in which case the
            ' port is disposed here.
            If disposing Then
                ' Dispose of other managed resources here
                Close()
                time_showdata.Dispose()
                If SerialPort IsNot Nothing Then SerialPort.Dispose()
            End If

            ' Dispose of unmanaged resources here
        End If
        disposedValue = True
    End Sub

#End Region

    ''' <summary>
    ''' Holds selected Win32_SerialPort properties, plus IsBusy taken from
    ''' Win32_SerialPortConfiguration.
    ''' </summary>
    Public Class Win32_SerialPort
        Public Property Availability As UInt16
        Public Property Binary As Boolean
        Public Property Caption As String
        Public Property ConfigManagerErrorCode As UInt32
        Public Property ConfigManagerUserConfig As Boolean
        Public Property CreationClassName As String
        Public Property Description As String
        Public Property DeviceID As String
        Public Property Name As String
        Public Property PNPDeviceID As String
        Public Property Status As String
        Public Property StatusInfo As UInt16
        Public Property IsBusy As Boolean
    End Class

    Public Class ProgressEventargs
        Inherits EventArgs

        Public Property ProgressValue() As Integer
        Public Property ProgressMax() As Integer
        Public Property ProgressMin() As Integer

        ''' <summary>
        ''' The defaults give a 0 to 100 range; the EEPROM read passes 32767 and the write passes
        ''' 360.
        ''' </summary>
        Public Sub New(progress As Integer, Optional ByVal maxvalue As Integer = 100, Optional ByVal minvalue As Integer = 0)
            ProgressValue = progress
            ProgressMax = maxvalue
            ProgressMin = minvalue
        End Sub
    End Class

    Public Class ReadDataEventargs
        Inherits EventArgs

        Public Property EEpromData() As eeprom

        Public Sub New(databuffer As eeprom)
            EEpromData = databuffer
        End Sub
    End Class

    Public Class DebugEventargs
        Inherits EventArgs

        Public Property DebugText() As String

        Public Sub New(databuffer As String)
            DebugText = databuffer
        End Sub
    End Class

    ''' <summary>
    ''' Decodes a status reply by byte position. Indexes up to 33 are read, so a shorter array
    ''' throws out of the constructor; only the date part is guarded.
    ''' </summary>
    Public Class SystemStatusClass
        Private sysdata() As Byte
        Public Property DateTime As DateTime
        Public Property DigitalInputsStatus As Byte
        Public Property RelaysStatus As Byte
        Public Property SimStatus As Byte
        Public Property ServiceStatus As Byte
        Public Property SignalStatus As Byte
        Public Property AlertStatus As Byte
        Public Property SmsStatus As Byte
        Public Property Ch1_value As Int16
        Public Property Ch2_value As Int16
        Public Property Ch1_precision As Byte
        Public Property Ch2_precision As Byte
        Public Property Ch1_Symbol As String
        Public Property Ch2_Symbol As String
        Public Property Credit As String
        Public Sub New(data() As Byte)
            ' Nothing leaves every property at its default, and ToArray then returns Nothing.
            If data Is Nothing Then Return
            Me.sysdata = data

            DateTime = New DateTime
            Try
                ' Bytes 0 to 2 are year minus 2000, month and day, and bytes 4 to 6 are hour, minute
                ' and second. Byte 3 is the weekday, matching the clock write layout. Invalid
                ' values leave DateTime at its default.
                DateTime = New DateTime(2000 + data(0), data(1), data(2), data(4), data(5), data(6))
            Catch ex As Exception

            End Try
            DigitalInputsStatus = data(7)
            RelaysStatus = data(8)
            SimStatus = data(9)
            ServiceStatus = data(10)
            SignalStatus = data(11)
            AlertStatus = data(12)
            SmsStatus = data(13)
            Ch1_value = myControls.ByteConversion.BytesToSignedWord(data(14), data(15))
            Ch2_value = myControls.ByteConversion.BytesToSignedWord(data(16), data(17))

            Ch1_precision = data(18)
            Ch2_precision = data(19)


            ' Bytes 20 to 25 and 26 to 31 each give one unit symbol through the charset converter.
            Using mu As New myControls.MeasureUnitCharset
                Ch1_Symbol = mu.ConvertCharsetValuesToString(data(20), data(21), data(22), data(23), data(24), data(25))
                Ch2_Symbol = mu.ConvertCharsetValuesToString(data(26), data(27), data(28), data(29), data(30), data(31))
            End Using

            Dim value As Int16
            Try
                value = myControls.ByteConversion.BytesToSignedWord(data(32), data(33))
                ' The credit is the signed word divided by 100, so a raw 1250 gives 12.5,
                ' formatted with the current culture.
                Credit = (value / 100).ToString
            Catch ex As Exception
                ' The 0 is converted to the string "0".
                Credit = 0
            End Try
        End Sub
        ''' <summary>
        ''' Returns the same array the object was built from.
        ''' </summary>
        Public Function ToArray() As Byte()
            Return sysdata
        End Function
    End Class

    ''' <summary>
    ''' NONE is the value before any device is found; the other two are chosen by product id 006E
    ''' and 0057.
    ''' </summary>
    Public Enum Models
        NONE = -1
        SMSB242 = 0
        SMSB482 = 1
    End Enum

End Class
