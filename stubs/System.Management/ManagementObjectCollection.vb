''' <summary>
''' Stand-in for WMI's ManagementObjectCollection: the objects a ManagementObjectSearcher found,
''' to go through with For Each.
''' </summary>
Public Class ManagementObjectCollection
    Implements IEnumerable

    Private ReadOnly objects As List(Of ManagementObject)

    Friend Sub New(found As List(Of ManagementObject))
        objects = found
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return objects.GetEnumerator()
    End Function

End Class
