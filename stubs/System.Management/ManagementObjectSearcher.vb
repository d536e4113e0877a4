''' <summary>
''' Stand-in for WMI's ManagementObjectSearcher. It answers the two queries Device_SMSB482 makes,
''' "SELECT * FROM Win32_SerialPort" and "SELECT * FROM Win32_SerialPortConfiguration WHERE
''' Caption = '...'", from the ports plugged in (PluggedPorts); any other query throws a
''' ManagementException when Get runs it.
''' </summary>
Public Class ManagementObjectSearcher

    Private ReadOnly query As String

    Public Sub New(scope As String, queryString As String)
        query = queryString
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        Dim m As Match = Regex.Match(query, "^SELECT \* FROM (\w+)(?: WHERE Caption = '((?:[^'\\]|\\.)*)')?$", RegexOptions.IgnoreCase)
        If Not m.Success Then Throw New ManagementException("Invalid query")
        Dim found As New List(Of ManagementObject)
        Select Case m.Groups(1).Value.ToLowerInvariant()
            Case "win32_serialport"
                For Each port In PluggedPorts.List()
                    found.Add(New ManagementObject(New Dictionary(Of String, Object) From {
                        {"Availability", CUShort(3)},
                        {"Binary", True},
                        {"Caption", "USB Serial Device (" & port.Key & ")"},
                        {"ConfigManagerErrorCode", 0UI},
                        {"ConfigManagerUserConfig", False},
                        {"CreationClassName", "Win32_SerialPort"},
                        {"Description", "USB Serial Device"},
                        {"DeviceID", port.Key},
                        {"Name", "USB Serial Device (" & port.Key & ")"},
                        {"PNPDeviceID", port.Value},
                        {"Status", "OK"},
                        {"StatusInfo", CUShort(3)}}))
                Next
            Case "win32_serialportconfiguration"
                ' The WQL string literal escapes backslashes and quotes with a backslash.
                Dim caption As String = Regex.Replace(m.Groups(2).Value, "\\(.)", "$1")
                For Each port In PluggedPorts.List()
                    If port.Key = caption Then
                        found.Add(New ManagementObject(New Dictionary(Of String, Object) From {
                            {"Caption", port.Key},
                            {"Name", port.Key},
                            {"IsBusy", False}}))
                    End If
                Next
            Case Else
                Throw New ManagementException("Invalid class")
        End Select
        Return New ManagementObjectCollection(found)
    End Function

End Class
