''' <summary>
''' Stand-in for WMI's ManagementException, thrown for a query or property WMI cannot answer.
''' </summary>
Public Class ManagementException
    Inherits Exception

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

End Class
