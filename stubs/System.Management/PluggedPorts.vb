''' <summary>
''' Stand-in for Windows' list of plugged-in serial ports, which WMI reports: the stand-in modules
''' (Stubs.SmsModule) plug their pseudo-terminal in here while they are open, with their USB ids.
''' </summary>
Friend Module PluggedPorts

    ''' <summary>
    ''' The plugged-in ports: device id (the pseudo-terminal's path) and PNP device id.
    ''' </summary>
    Private ReadOnly ports As New List(Of KeyValuePair(Of String, String))

    Friend Sub Plug(deviceId As String, pnpDeviceId As String)
        SyncLock ports
            ports.Add(New KeyValuePair(Of String, String)(deviceId, pnpDeviceId))
        End SyncLock
    End Sub

    Friend Sub Unplug(deviceId As String)
        SyncLock ports
            ports.RemoveAll(Function(p) p.Key = deviceId)
        End SyncLock
    End Sub

    Friend Function List() As List(Of KeyValuePair(Of String, String))
        SyncLock ports
            Return New List(Of KeyValuePair(Of String, String))(ports)
        End SyncLock
    End Function

End Module
