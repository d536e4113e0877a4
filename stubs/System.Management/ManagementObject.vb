''' <summary>
''' Stand-in for WMI's ManagementObject: one instance found by a query, whose properties are read
''' by name. A name the instance lacks throws a ManagementException, as WMI's "Not found".
''' </summary>
Public Class ManagementObject

    Private ReadOnly properties As Dictionary(Of String, Object)

    Friend Sub New(values As Dictionary(Of String, Object))
        properties = values
    End Sub

    Default Public ReadOnly Property Item(propertyName As String) As Object
        Get
            If Not properties.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
            Return properties(propertyName)
        End Get
    End Property

End Class
