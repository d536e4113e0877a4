''' <summary>
''' Reads the unit symbol that the module reports as six character codes, in ISO-8859-1, so that
''' &amp;HB0 &amp;H43 reads °C. Zero codes are left out.
''' </summary>
Public Class MeasureUnitCharset
    Implements IDisposable

    Private ReadOnly charset As System.Text.Encoding = System.Text.Encoding.GetEncoding("ISO-8859-1")

    Public Function ConvertCharsetValuesToString(ByVal ParamArray codes() As Byte) As String
        Return charset.GetString(codes.Where(Function(c) c <> 0).ToArray())
    End Function

    ''' <summary>
    ''' Callers hold the converter in Using; it keeps no resource to release.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
