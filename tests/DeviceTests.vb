''' <summary>
''' A Device_SMSB482 joined as Form1 joins it (New, its events, Start; Close at the end),
''' connected to one SMSB482 stand-in module, shared by the tests of the module's jobs.
''' </summary>
Public Class ConnectedDevice
    Implements IDisposable

    Public ReadOnly Smsb As New Stubs.SmsModule(Stubs.SmsModel.SMSB482)
    Public ReadOnly Device As Device_SMSB482
    Public Connects As Integer
    Public Statuses As Integer
    Public ReadData As eeprom
    Private ReadOnly debugTexts As New List(Of String)

    Public Sub New()
        Smsb.OperatorName = "TIM"
        Device = New Device_SMSB482
        AddHandler Device.Connected, Sub(sender, e) Threading.Interlocked.Increment(Connects)
        AddHandler Device.StatusChanged, Sub(sender, e) Threading.Interlocked.Increment(Statuses)
        AddHandler Device.ReadDataComplete, Sub(sender, e) ReadData = e.EEpromData
        AddHandler Device.DebugReceived,
            Sub(sender, e)
                SyncLock debugTexts
                    debugTexts.Add(e.DebugText)
                End SyncLock
            End Sub
        Device.Start()
        Assert.True(Until(Function() Connects > 0, 15), "The module was not found.")
    End Sub

    ''' <summary>
    ''' Waits up to the given seconds for the condition; True once it holds.
    ''' </summary>
    Public Shared Function Until(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If sw.Elapsed.TotalSeconds > seconds Then Return False
            Threading.Thread.Sleep(50)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Waits for a status read that began after this call.
    ''' </summary>
    Public Function NextStatus() As Boolean
        Dim n As Integer = Statuses
        Return Until(Function() Statuses >= n + 2, 5)
    End Function

    ''' <summary>
    ''' Waits for the module to be found again after the port was dropped.
    ''' </summary>
    Public Function Reconnected(connectsBefore As Integer) As Boolean
        Return Until(Function() Connects > connectsBefore, 20)
    End Function

    Public Function DebugTextCame(text As String) As Boolean
        Return Until(Function()
                         SyncLock debugTexts
                             Return debugTexts.Contains(text)
                         End SyncLock
                     End Function, 5)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Device.Close()
        Smsb.Dispose()
    End Sub

End Class

''' <summary>
''' The module's jobs through Device_SMSB482, on the shared connected SMSB482 stand-in. The tests
''' of the "Device" collection run one after another, so only one module is plugged in at a time.
''' </summary>
<Collection("Device")>
Public Class DeviceTests
    Implements IClassFixture(Of ConnectedDevice)

    Private ReadOnly fx As ConnectedDevice

    Public Sub New(fixture As ConnectedDevice)
        fx = fixture
    End Sub

    <Fact>
    Public Sub StatusShowsTheModulesStateAndDebugText()
        With fx.Smsb
            .Clock = New DateTime(2031, 5, 17, 10, 20, 30)
            .Inputs = &HA0
            .Relays = &H5
            .An1 = -1234
            .An1Decimals = 2
            .An1Unit = "°C"
            .An2 = 875
            .An2Decimals = 1
            .An2Unit = "%"
            .Credit = 1550
            .DebugText = "GSM ready"
        End With
        Assert.True(fx.NextStatus())
        Dim s As Device_SMSB482.SystemStatusClass = fx.Device.SystemStatus
        Assert.Equal(Device_SMSB482.Models.SMSB482, fx.Device.DeviceModel)
        ' The module sends the year less 2000; the synoptic shows the weekday of the date.
        Assert.Equal("Sat 17-05-2031 10:20", s.DateTime.ToString("ddd dd-MM-yyyy HH:mm", Globalization.CultureInfo.InvariantCulture))
        Assert.Equal(CByte(&HA0), s.DigitalInputsStatus)
        Assert.Equal(CByte(&H5), s.RelaysStatus)
        Assert.Equal(CShort(-1234), s.Ch1_value)
        Assert.Equal(CByte(2), s.Ch1_precision)
        Assert.Equal("°C", s.Ch1_Symbol)
        Assert.Equal(CShort(875), s.Ch2_value)
        Assert.Equal(CByte(1), s.Ch2_precision)
        Assert.Equal("%", s.Ch2_Symbol)
        Assert.Equal(15.5, CDbl(s.Credit))
        Assert.True(fx.DebugTextCame("GSM ready"))
    End Sub

    <Fact>
    Public Sub ReadsTheModulesMemory()
        Dim rnd As New Random(4)
        rnd.NextBytes(fx.Smsb.Memory)
        fx.ReadData = Nothing
        fx.Device.ReadEepromFull()
        Assert.True(ConnectedDevice.Until(Function() fx.ReadData IsNot Nothing, 10))
        Assert.Equal(fx.Smsb.Memory, fx.ReadData.bytes)
    End Sub

    <Fact>
    Public Sub WritesPages1To360ThenAppliesAndFindsTheModuleAgain()
        Dim image As New eeprom
        Dim rnd As New Random(5)
        rnd.NextBytes(image.bytes)
        ' The module keeps bytes 0-59 of each page written; page 0 and pages after 360 stay.
        Dim expected() As Byte = CType(fx.Smsb.Memory.Clone(), Byte())
        For page As Integer = 1 To 360
            Array.Copy(image.bytes, page * 64, expected, page * 64, 60)
        Next
        Dim applied As Integer = fx.Smsb.Applied
        Dim connects As Integer = fx.Connects
        fx.Device.WriteBuffer = image
        fx.Device.WriteEepromFull()
        Assert.True(fx.Reconnected(connects))
        Assert.Equal(applied + 1, fx.Smsb.Applied)
        Assert.Equal(expected, fx.Smsb.Memory)
    End Sub

    <Fact>
    Public Sub FactoryResetWritesTheFactoryImage()
        Dim factory() As Byte = Global.SMSBxx2.My.Resources.FactoryFile
        Dim rnd As New Random(6)
        rnd.NextBytes(fx.Smsb.Memory)
        Dim expected() As Byte = CType(fx.Smsb.Memory.Clone(), Byte())
        For page As Integer = 1 To 360
            Array.Copy(factory, page * 64, expected, page * 64, 60)
        Next
        Dim applied As Integer = fx.Smsb.Applied
        Dim connects As Integer = fx.Connects
        fx.Device.FactoryReset()
        Assert.True(fx.Reconnected(connects))
        Assert.Equal(applied + 1, fx.Smsb.Applied)
        Assert.Equal(expected, fx.Smsb.Memory)
    End Sub

    <Fact>
    Public Sub UpdatesTheModulesClock()
        fx.Smsb.Clock = New DateTime(2020, 1, 2, 3, 4, 5)
        fx.Device.UpdateSystemClock()
        Assert.True(ConnectedDevice.Until(Function() Math.Abs((fx.Smsb.Clock - DateTime.Now).TotalSeconds) < 2, 5))
    End Sub

    <Fact>
    Public Sub TogglesARelaySeenInTheNextStatus()
        fx.Smsb.Relays = &H1
        Assert.True(fx.NextStatus())
        fx.Device.ToggleRelay(3)
        Assert.True(ConnectedDevice.Until(Function() fx.Device.SystemStatus.RelaysStatus = &H5, 5))
    End Sub

    <Fact>
    Public Sub ReadsTheOperatorsName()
        ' The operator is read every ~25 s while none is known.
        Assert.True(ConnectedDevice.Until(Function() fx.Device.get_operator().StartsWith("TIM"), 40))
        Assert.Equal("TIM", fx.Device.get_operator().TrimEnd(ChrW(0)))
    End Sub

    <Fact>
    Public Sub CalibrationAsksTheModuleForEachChannel()
        ' A module that answers 0 is not calibrated, so no message box stops the device.
        fx.Smsb.CanCalibrate = False
        fx.Device.calibratech1()
        fx.Device.calibratech2()
        Assert.True(ConnectedDevice.Until(Function() fx.Smsb.CalibrationsAsked.Count = 2, 5))
        Assert.Equal(New Integer() {1, 2}, fx.Smsb.CalibrationsAsked.ToArray())
        Assert.True(fx.NextStatus())
    End Sub

End Class

''' <summary>
''' Connect and disconnect with its own SMSB242 stand-in, in the "Device" collection so that the
''' shared SMSB482 is not plugged in meanwhile.
''' </summary>
<Collection("Device")>
Public Class DeviceConnectionTests

    <Fact>
    Public Sub FindsTheModuleByItsUsbIdsAndLosesItUnplugged()
        Dim smsb As New Stubs.SmsModule(Stubs.SmsModel.SMSB242)
        Dim device As New Device_SMSB482
        Dim connects As Integer
        Dim disconnects As Integer
        Dim foundPort As String = ""
        AddHandler device.Connected, Sub(sender, e) connects += 1
        AddHandler device.Disconnected, Sub(sender, e) disconnects += 1
        AddHandler device.DebugReceived,
            Sub(sender, e)
                If e.DebugText.StartsWith("Find port: ") Then foundPort = e.DebugText.Substring(11)
            End Sub
        device.Start()
        Try
            Assert.True(ConnectedDevice.Until(Function() connects = 1, 15))
            Assert.Equal(Device_SMSB482.Models.SMSB242, device.DeviceModel)
            Assert.Equal(smsb.PortName, foundPort)
            Dim before As Integer = disconnects
            smsb.Dispose()
            Assert.True(ConnectedDevice.Until(Function() disconnects > before, 10))
        Finally
            device.Close()
            smsb.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DisposedItStopsLookingForTheModule()
        Dim smsb As New Stubs.SmsModule(Stubs.SmsModel.SMSB482)
        Dim device As New Device_SMSB482
        Dim connects As Integer
        AddHandler device.Connected, Sub(sender, e) connects += 1
        device.Start()
        Try
            Assert.True(ConnectedDevice.Until(Function() connects = 1, 15))
            device.Dispose()
            ' A search still running would open the module again within about 5 s.
            Assert.False(ConnectedDevice.Until(Function() connects > 1, 8))
        Finally
            device.Close()
            smsb.Dispose()
        End Try
    End Sub

End Class
