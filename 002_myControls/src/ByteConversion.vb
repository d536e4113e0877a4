''' <summary>
''' Conversions between the module's bytes and the program's values. Words travel high byte first,
''' and texts are ASCII, zero-padded to the length of their field.
''' </summary>
Public Module ByteConversion

    Public Function HighByte(ByVal value As UInt16) As Byte
        Return CByte(value >> 8)
    End Function

    Public Function LowByte(ByVal value As UInt16) As Byte
        Return CByte(value And &HFF)
    End Function

    ''' <summary>
    ''' Joins two bytes, high first, into a signed word: &amp;HFF and &amp;HFE give -2.
    ''' </summary>
    Public Function BytesToSignedWord(ByVal high As Byte, ByVal low As Byte) As Int16
        Return BitConverter.ToInt16(New Byte() {low, high}, 0)
    End Function

    ''' <summary>
    ''' The text up to the first zero byte, or the whole array when it holds none.
    ''' </summary>
    Public Function BytesToAscii(ByVal bytes() As Byte) As String
        Dim count As Integer = Array.IndexOf(bytes, CByte(0))
        If count < 0 Then count = bytes.Length
        Return System.Text.Encoding.ASCII.GetString(bytes, 0, count)
    End Function

    ''' <summary>
    ''' The text as ASCII, cut to length or padded with zero bytes up to it.
    ''' </summary>
    Public Function AsciiToBytes(ByVal text As String, ByVal length As Integer) As Byte()
        Dim result(length - 1) As Byte
        If text Is Nothing Then Return result
        Dim ascii() As Byte = System.Text.Encoding.ASCII.GetBytes(text)
        Array.Copy(ascii, result, Math.Min(ascii.Length, length))
        Return result
    End Function

    Public Function SubBytes(ByVal source() As Byte, ByVal start As Integer, ByVal length As Integer) As Byte()
        Dim result(length - 1) As Byte
        Array.Copy(source, start, result, 0, length)
        Return result
    End Function

End Module
