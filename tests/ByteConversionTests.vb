''' <summary>
''' Pins down the byte helpers the pages rely on: a signed word is high byte then low in two's
''' complement (FF, FE gives -2), text is zero-padded or cut to the asked length, decoding ends at
''' the first zero byte, SubBytes takes a start and a count, and a unit's zero codes are skipped, so
''' 0, B0, 0, 43, 0, 0 reads "°C".
''' </summary>
Public Class ByteConversionTests

    <Fact>
    Public Sub SignedWordReadsHighByteFirst()
        Assert.Equal(CShort(-2), ByteConversion.BytesToSignedWord(&HFF, &HFE))
        Assert.Equal(CShort(&H1234), ByteConversion.BytesToSignedWord(&H12, &H34))
        Assert.Equal(CByte(&H5A), ByteConversion.HighByte(&H5A40US))
        Assert.Equal(CByte(&H40), ByteConversion.LowByte(&H5A40US))
    End Sub

    <Fact>
    Public Sub AsciiIsPaddedOrCutToLength()
        Assert.Equal(New Byte() {65, 66, 0, 0}, ByteConversion.AsciiToBytes("AB", 4))
        Assert.Equal(New Byte() {65, 66, 67}, ByteConversion.AsciiToBytes("ABCDE", 3))
    End Sub

    <Fact>
    Public Sub TextEndsAtTheFirstZeroByte()
        Assert.Equal("OK", ByteConversion.BytesToAscii(New Byte() {79, 75, 0, 88, 89}))
        Assert.Equal(New Byte() {3, 4}, ByteConversion.SubBytes(New Byte() {1, 2, 3, 4, 5}, 2, 2))
    End Sub

    <Fact>
    Public Sub UnitSkipsZeroCodes()
        Using mu As New MeasureUnitCharset
            Assert.Equal("°C", mu.ConvertCharsetValuesToString(0, &HB0, 0, &H43, 0, 0))
        End Using
    End Sub

End Class
